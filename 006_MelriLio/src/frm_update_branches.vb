' Copies master data that changed in a chosen time window from the head-office database to each
' selected branch database. frm_update_branches_Load lists the branches flagged to connect to head
' office, along with the fourteen tasks. Button4_Click reads each ticked task's rows through
' load_Upload_data into the form's DataSet fields, then passes each selected branch's connection
' to head_quartr_data_upload_inventory_data. That method calls the update_ methods in a fixed
' order across four transactions, and each update_ method runs a stored procedure per fetched row
' on the command it is given. The DataSet fields are the only link between reading and writing, so
' load_Upload_data must run before any branch is written.
Imports System.Data.SqlClient
Imports SelreFen

Public Class frm_update_branches
    ''' <summary>
    ''' Typed task list bound to DataGridView2. Its rows take values in the order task name, checked
    ''' flag, id, and is_selected reads only the checked and id columns.
    ''' </summary>
    Private dst_task As New dst_update_branches
    ''' <summary>
    ''' Each of these DataSets holds one kind of fetched row. load_Upload_data replaces them all on
    ''' every run, and a DataSet keeps no tables when its task is not ticked, which is how
    ''' head_quartr_data_upload_inventory_data knows to skip it.
    ''' </summary>
    Private dst_inv_specifications_master As DataSet
    Private dst_inv_item_master_specifications As DataSet
    Private dst_inv_barcode_master As DataSet
    Private dst_inv_unit_master As DataSet
    Private dst_inv_price_list_types As DataSet
    Private dst_inv_price_list_master As DataSet
    Private dst_inv_item_price_list As DataSet
    Private dst_sys_branch_master As DataSet
    Private dst_inv_item_master As DataSet
    Private dst_pos_modifier_header As DataSet
    Private dst_pos_modifier_details As DataSet
    Private dst_pos_modifiers_item As DataSet
    Private dst_employee As DataSet
    Private dst_employee_privilages As DataSet
    Private dst_employee_discount_list As DataSet
    Private dst_sys_parameter_master As DataSet
    Private dst_pr_header As DataSet
    Private dst_pr_details As DataSet
    ''' <summary>
    ''' Transaction of the batch currently open on a branch connection. It is a field so that the
    ''' Catch and Finally blocks of head_quartr_data_upload_inventory_data can dispose whichever
    ''' batch was begun last.
    ''' </summary>
    Dim myTrans As SqlTransaction
    ''' <summary>
    ''' Branch rows from load_branches, including the hidden connection string and the select flag
    ''' that Button4_Click tests.
    ''' </summary>
    Private dst_branches As DataSet

    ''' <summary>
    ''' Member order gives the ordinals 0 to 13 that frm_update_branches_Load stores in the id column and
    ''' is_selected filters on. Adding or reordering a member needs the matching row in frm_update_branches_Load.
    ''' </summary>
    Public Enum Task_list
        Branch_Master
        Specification_Master
        Unit_Master
        Price_List_Type_Master
        Price_List_Master
        Employee_Master
        Privilage_Master
        Item_Master
        Barcode_Master
        Item_Specifications_Master
        Item_Price_List
        Pos_Modifires
        Employee_discount_list
        Parameter_master
    End Enum
    ''' <summary>
    ''' Appends a 24-hour hour-and-minute pattern to the shared date_frmt, so the format gains a
    ''' time part shown like 14:05.
    ''' </summary>
    Public Function get_date_format() As String
        Return date_frmt + " HH:mm"
    End Function
    Private Sub frm_update_branches_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    End Sub

    ''' <summary>
    ''' Looks for task rows whose id equals the enum's ordinal and whose checked flag is set.
    ''' Concatenating the Task_list value puts its number into the filter, so Item_Master gives
    ''' "id=7 and checked=1". A missing or unticked row gives False.
    ''' </summary>
    Function is_selected(id As Task_list) As Boolean
        If dst_task.Tables(0).Select("id=" & id & " and checked=1").Length > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Private Sub frm_update_branches_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Text &= Application.ProductVersion
        ' The window starts one day before the moment the form opens; dtto is not set here.
        dtfrom.Value = DateAdd(DateInterval.Day, -1, Now)
        ' Branches load before the task grid. If load_branches fails, the error is shown and
        ' dst_branches keeps no table, so Button4_Click then does nothing.
        load_branches()
        ' Every task starts ticked, so a plain run sends all fourteen kinds of data.
        dst_task.Tables(0).Rows.Add(New Object() {"Branch Master", True, 0})
        dst_task.Tables(0).Rows.Add(New Object() {"Specification Master", True, 1})
        dst_task.Tables(0).Rows.Add(New Object() {"Unit Master", True, 2})
        dst_task.Tables(0).Rows.Add(New Object() {"Price List Type Master", True, 3})
        dst_task.Tables(0).Rows.Add(New Object() {"Price List Master", True, 4})
        dst_task.Tables(0).Rows.Add(New Object() {"Employee Master", True, 5})
        dst_task.Tables(0).Rows.Add(New Object() {"Privilage Master", True, 6})
        dst_task.Tables(0).Rows.Add(New Object() {"Item Master", True, 7})
        dst_task.Tables(0).Rows.Add(New Object() {"Barcode Master", True, 8})
        dst_task.Tables(0).Rows.Add(New Object() {"Item Specifications Master", True, 9})
        dst_task.Tables(0).Rows.Add(New Object() {"Item Price List", True, 10})
        dst_task.Tables(0).Rows.Add(New Object() {"Pos Modifires", True, 11})
        dst_task.Tables(0).Rows.Add(New Object() {"Employee Discount List", True, 12})
        dst_task.Tables(0).Rows.Add(New Object() {"System Parameter Master", True, 13})
        ' Marks the added rows as unchanged, so the bound grid starts from a committed state.
        dst_task.AcceptChanges()
        DataGridView2.DataSource = dst_task
        DataGridView2.DataMember = dst_task.Tables(0).TableName
        ' The id column only links a row to its Task_list ordinal, so users never see it. Making
        ' the task name read-only leaves the checked flag as the only column they can edit.
        DataGridView2.Columns("id").Visible = False
        DataGridView2.Columns("task").ReadOnly = True
        DataGridView2.Font = New Font("Arial", 12)
    End Sub

    ''' <summary>
    ''' Runs the same transfer as a click on Button4, passing a fresh empty EventArgs.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs)
        Button4_Click(sender, New EventArgs)


    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads each ticked task's rows from the head-office connection into that task's DataSet
    ''' field. Tasks that are not ticked leave their DataSet with no tables. Any error is shown in a
    ''' message box rather than thrown, so Button4_Click still goes on to the branches with whatever
    ''' was filled before the failure.
    ''' </summary>
    Sub load_Upload_data(cn As SqlConnection)
        Dim sql As String
        Try
            ' New DataSets on each run keep rows from an earlier run from being sent again, since
            ' Fill adds to a table that already exists.
            dst_inv_specifications_master = New DataSet()
            dst_inv_item_master_specifications = New DataSet()
            dst_inv_barcode_master = New DataSet()
            dst_inv_unit_master = New DataSet()
            dst_inv_price_list_types = New DataSet()
            dst_inv_price_list_master = New DataSet()
            dst_inv_item_price_list = New DataSet()
            dst_sys_branch_master = New DataSet()
            dst_inv_item_master = New DataSet()
            dst_pos_modifier_header = New DataSet()
            dst_pos_modifier_details = New DataSet()
            dst_pos_modifiers_item = New DataSet()
            dst_employee = New DataSet()
            dst_employee_privilages = New DataSet()
            dst_employee_discount_list = New DataSet()
            dst_sys_parameter_master = New DataSet()
            dst_pr_header = New DataSet()
            dst_pr_details = New DataSet()
            ' One step a task, two for the privileges (types and privileges): 15 with every task.
            mainprogress.Maximum = 15
            mainprogress.Value = 0
            ' The start drops its seconds while the end keeps them, and BETWEEN includes both
            ' ends. For example, a start of 10:15:42 becomes 10:15:00, so a row modified at
            ' 10:15:10 is taken.
            Dim date_from As Date = New Date(dtfrom.Value.Year, dtfrom.Value.Month, dtfrom.Value.Day, dtfrom.Value.Hour, dtfrom.Value.Minute, 0)
            Dim date_to As Date = New Date(dtto.Value.Year, dtto.Value.Month, dtto.Value.Day, dtto.Value.Hour, dtto.Value.Minute, dtto.Value.Second)
            Dim cmd As SqlCommand = New SqlCommand(sql, cn)
            Dim da As SqlDataAdapter = New SqlDataAdapter(cmd)

            If is_selected(Task_list.Specification_Master) Then
                ' A row is taken when either its modification time or its creation time falls in
                ' the window. Every inventory and branch table below uses the same test.
                sql = "select * from inv_specifications_master where (modifiy_date between @date_from and @date_to)  or (createdate between @date_from and @date_to)"
                cmd = New SqlCommand(sql, cn)
                cmd.CommandType = CommandType.Text
                cmd.Parameters.AddWithValue("@date_from", date_from)
                cmd.Parameters.AddWithValue("@date_to", date_to)

                da = New SqlDataAdapter(cmd)
                da.Fill(dst_inv_specifications_master, "inv_specifications_master")
            End If
            If is_selected(Task_list.Item_Specifications_Master) Then
                sql = "select * from inv_item_master_specifications where (modifiy_date between @date_from and @date_to)  or (createdate between @date_from and @date_to)"
                cmd = New SqlCommand(sql, cn)
                cmd.CommandType = CommandType.Text
                cmd.Parameters.AddWithValue("@date_from", date_from)
                cmd.Parameters.AddWithValue("@date_to", date_to)

                da = New SqlDataAdapter(cmd)
                da.Fill(dst_inv_item_master_specifications, "inv_item_master_specifications")
            End If
            If is_selected(Task_list.Barcode_Master) Then
                sql = "select * from inv_barcode_master where (modifiy_date between @date_from and @date_to)  or (createdate between @date_from and @date_to)"
                cmd = New SqlCommand(sql, cn)
                cmd.CommandType = CommandType.Text
                cmd.Parameters.AddWithValue("@date_from", date_from)
                cmd.Parameters.AddWithValue("@date_to", date_to)

                da = New SqlDataAdapter(cmd)
                da.Fill(dst_inv_barcode_master, "inv_barcode_master")
            End If

            If is_selected(Task_list.Unit_Master) Then
                sql = "select * from inv_unit_master where (modifiy_date between @date_from and @date_to)  or (createdate between @date_from and @date_to)"
                cmd = New SqlCommand(sql, cn)
                cmd.CommandType = CommandType.Text
                cmd.Parameters.AddWithValue("@date_from", date_from)
                cmd.Parameters.AddWithValue("@date_to", date_to)

                da = New SqlDataAdapter(cmd)
                da.Fill(dst_inv_unit_master, "inv_unit_master")
            End If
            If is_selected(Task_list.Price_List_Type_Master) Then
                sql = "select * from inv_price_list_types where (modifiy_date between @date_from and @date_to)  or (createdate between @date_from and @date_to)"
                cmd = New SqlCommand(sql, cn)
                cmd.CommandType = CommandType.Text
                cmd.Parameters.AddWithValue("@date_from", date_from)
                cmd.Parameters.AddWithValue("@date_to", date_to)

                da = New SqlDataAdapter(cmd)
                da.Fill(dst_inv_price_list_types, "inv_price_list_types")
            End If
            If is_selected(Task_list.Price_List_Master) Then
                sql = "select * from inv_price_list_master where (modifiy_date between @date_from and @date_to)  or (createdate between @date_from and @date_to)"
                cmd = New SqlCommand(sql, cn)
                cmd.CommandType = CommandType.Text
                cmd.Parameters.AddWithValue("@date_from", date_from)
                cmd.Parameters.AddWithValue("@date_to", date_to)

                da = New SqlDataAdapter(cmd)
                da.Fill(dst_inv_price_list_master, "inv_price_list_master")
            End If
            If is_selected(Task_list.Item_Price_List) Then
                sql = "select * from inv_item_price_list where (modifiy_date between @date_from and @date_to)  or (createdate between @date_from and @date_to)"
                cmd = New SqlCommand(sql, cn)
                cmd.CommandType = CommandType.Text
                cmd.Parameters.AddWithValue("@date_from", date_from)
                cmd.Parameters.AddWithValue("@date_to", date_to)

                da = New SqlDataAdapter(cmd)
                da.Fill(dst_inv_item_price_list, "inv_item_price_list")
            End If
            If is_selected(Task_list.Branch_Master) Then
                sql = "select * from sys_branch_master where (modifiy_date between @date_from and @date_to)  or (createdate between @date_from and @date_to)"
                cmd = New SqlCommand(sql, cn)
                cmd.CommandType = CommandType.Text
                cmd.Parameters.AddWithValue("@date_from", date_from)
                cmd.Parameters.AddWithValue("@date_to", date_to)

                da = New SqlDataAdapter(cmd)
                da.Fill(dst_sys_branch_master, "sys_branch_master")

            End If
            If is_selected(Task_list.Item_Master) Then
                sql = "select * from inv_item_master where (modifiy_date between @date_from and @date_to)  or (createdate between @date_from and @date_to)"
                cmd = New SqlCommand(sql, cn)
                cmd.CommandType = CommandType.Text
                cmd.Parameters.AddWithValue("@date_from", date_from)
                cmd.Parameters.AddWithValue("@date_to", date_to)

                da = New SqlDataAdapter(cmd)
                da.Fill(dst_inv_item_master, "inv_item_master")
            End If

            If is_selected(Task_list.Pos_Modifires) Then
                ' Unlike the inventory tables, createdate is not checked for modifiers. A header in
                ' range brings all its details, as the branch replaces them all. Modifier items are
                ' picked through their detail row, so an item is fetched only when its detail's
                ' modifiy_date falls in range.
                sql = "select * from pos_modifier_header where (modifiy_date between @date_from and @date_to)"
                cmd = New SqlCommand(sql, cn)
                cmd.CommandType = CommandType.Text
                cmd.Parameters.AddWithValue("@date_from", date_from)
                cmd.Parameters.AddWithValue("@date_to", date_to)
                da = New SqlDataAdapter(cmd)
                da.Fill(dst_pos_modifier_header, "pos_modifier_header")

                sql = "select * from pos_modifier_details where (modifiy_date between @date_from and @date_to) or pos_modifier_id in (select pos_modifier_id from pos_modifier_header where (modifiy_date between @date_from and @date_to))"
                cmd = New SqlCommand(sql, cn)
                cmd.CommandType = CommandType.Text
                cmd.Parameters.AddWithValue("@date_from", date_from)
                cmd.Parameters.AddWithValue("@date_to", date_to)
                da = New SqlDataAdapter(cmd)
                da.Fill(dst_pos_modifier_details, "pos_modifier_details")

                sql = "select * from pos_modifiers_item where pos_modifier_item_id in (select pos_modifier_item_id from pos_modifier_details where (modifiy_date between @date_from and @date_to)) "
                cmd = New SqlCommand(sql, cn)
                cmd.CommandType = CommandType.Text
                cmd.Parameters.AddWithValue("@date_from", date_from)
                cmd.Parameters.AddWithValue("@date_to", date_to)
                da = New SqlDataAdapter(cmd)
                da.Fill(dst_pos_modifiers_item, "pos_modifiers_item")
            End If
            If is_selected(Task_list.Employee_Master) Then
                ' Two result sets fill two tables. Fill names the first hr_employee_master and the
                ' second hr_employee_master1, which update_employee_master reads as Tables(1).
                ' Only modifiy_date is tested, and login rows come back only for employees in the
                ' window.
                sql = "select * from hr_employee_master  where (modifiy_date between @date_from and @date_to) ;" & _
                      "select * from hr_emp_login_data where emp_id in (select emp_id from hr_employee_master  where (modifiy_date between @date_from and @date_to))"
                cmd = New SqlCommand(sql, cn)
                cmd.CommandType = CommandType.Text
                cmd.Parameters.AddWithValue("@date_from", date_from)
                cmd.Parameters.AddWithValue("@date_to", date_to)
                da = New SqlDataAdapter(cmd)
                da.Fill(dst_employee, "hr_employee_master")
            End If
            If is_selected(Task_list.Privilage_Master) Then
                ' There is no date filter here: both privilege tables are read whole on every run.
                ' The types become Tables(0) and the privileges Tables(1) for
                ' update_sys_privilage_type_master.
                sql = "select * from sys_privilage_type_master;" & _
                       "select * from sys_privilage_master "

                cmd = New SqlCommand(sql, cn)
                cmd.CommandType = CommandType.Text
                da = New SqlDataAdapter(cmd)
                da.Fill(dst_employee_privilages, "sys_privilage_master")
            End If
            If is_selected(Task_list.Employee_discount_list) Then
                ' Only modifiy_date decides which discount rows are sent; a row's creation time is
                ' not checked.
                sql = "select * from hr_employee_pos_discount where (modifiy_date between @date_from and @date_to)"
                cmd = New SqlCommand(sql, cn)
                cmd.CommandType = CommandType.Text
                cmd.Parameters.AddWithValue("@date_from", date_from)
                cmd.Parameters.AddWithValue("@date_to", date_to)
                da = New SqlDataAdapter(cmd)
                da.Fill(dst_employee_discount_list, "hr_employee_pos_discount")
            End If
            If is_selected(Task_list.Parameter_master) Then
                ' The parameter table is also read whole each run, with no date parameters added
                ' to the command.
                sql = "select * from sys_parameter_master"
                cmd = New SqlCommand(sql, cn)
                cmd.CommandType = CommandType.Text
                da = New SqlDataAdapter(cmd)
                da.Fill(dst_sys_parameter_master, "sys_parameter_master")
            End If
            GC.Collect()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    ''' <summary>
    ''' Writes each fetched parameter row through the update_sys_parameter_master procedure, on the
    ''' caller's command, which already carries the branch transaction. This method and the other
    ''' update_ methods step mainprogress once and size subprogress to the row count. They clear the
    ''' parameters before each row because one command is reused for every call.
    ''' </summary>
    Sub update_sys_parameter_master(cmd As SqlCommand)
        mainprogress.Value += 1
        subprogress.Maximum = dst_sys_parameter_master.Tables(0).Rows.Count
        subprogress.Value = 0

        For Each row As DataRow In dst_sys_parameter_master.Tables(0).Rows
            ' DoEvents lets the progress bars and log repaint during a long loop. Button4 stays
            ' disabled meanwhile, so a second click cannot start another run through this pumping.
            Application.DoEvents()

            subprogress.Value += 1
            cmd.Parameters.Clear()
            cmd.CommandText = "update_sys_parameter_master"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@sys_parameter_id", row("sys_parameter_id"))
            cmd.Parameters.Add("@parameter_en_name", row("parameter_en_name"))
            cmd.Parameters.Add("@parameter_ar_name", row("parameter_ar_name"))
            cmd.Parameters.Add("@module_id", row("module_id"))
            cmd.Parameters.Add("@description", row("description"))
            cmd.Parameters.Add("@modifiy_date", row("modifiy_date"))
            cmd.ExecuteNonQuery()
        Next
    End Sub
    ''' <summary>
    ''' Writes each employee through update_hr_employee_master. When a login row with the same
    ''' emp_id was fetched, that row then goes through update_hr_emp_login_data; only the first
    ''' matching login row is sent.
    ''' </summary>
    Sub update_employee_master(cmd As SqlCommand)
        mainprogress.Value += 1
        subprogress.Maximum = dst_employee.Tables(0).Rows.Count
        subprogress.Value = 0

        For Each row As DataRow In dst_employee.Tables(0).Rows
            Application.DoEvents()

            subprogress.Value += 1
            cmd.Parameters.Clear()
            cmd.CommandText = "update_hr_employee_master"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@emp_id", row("emp_id"))
            ' emp_id goes in as InputOutput, but the value handed back is never read. The login
            ' row below is written with the emp_id taken from the fetched login row.
            cmd.Parameters("@emp_id").Direction = ParameterDirection.InputOutput
            cmd.Parameters.Add("@emp_name", row("emp_name"))
            cmd.Parameters.Add("@emp_cpr_no", row("emp_cpr_no"))
            cmd.Parameters.Add("@emp_passport_no", row("emp_passport_no"))
            cmd.Parameters.Add("@emp_gender_id", row("emp_gender_id"))
            cmd.Parameters.Add("@emp_birth_date", row("emp_birth_date"))
            cmd.Parameters.Add("@emp_social_state_id", row("emp_social_state_id"))
            cmd.Parameters.Add("@emp_join_date", row("emp_join_date"))
            cmd.Parameters.Add("@emp_nationality_id", row("emp_nationality_id"))
            cmd.Parameters.Add("@blood_master_id", row("blood_master_id"))
            cmd.Parameters.Add("@emp_religion_id", row("emp_religion_id"))
            cmd.Parameters.Add("@emp_account_id", row("emp_account_id"))
            cmd.Parameters.Add("@emp_bank_name", row("emp_bank_name"))
            cmd.Parameters.Add("@emp_bank_account_no", row("emp_bank_account_no"))
            cmd.Parameters.Add("@emp_job_id", row("emp_job_id"))
            cmd.Parameters.Add("@emp_current_job_level", row("emp_current_job_level"))
            cmd.Parameters.Add("@emp_spcialist_id", row("emp_spcialist_id"))
            cmd.Parameters.Add("@basic_salary", row("basic_salary"))
            cmd.Parameters.Add("@emp_branch_id", row("emp_branch_id"))
            cmd.Parameters.Add("@hr_emp_position_master_id", row("hr_emp_position_master_id"))
            cmd.Parameters.Add("@att_code", row("att_code"))
            cmd.Parameters.Add("@visa_type", row("visa_type"))
            cmd.Parameters.Add("@emp_full_name", row("emp_full_name"))
            cmd.Parameters.Add("@active", row("active"))

            cmd.ExecuteNonQuery()
            ' The filter is built from the numeric emp_id, for example "emp_id=42". Login rows
            ' were fetched only for employees in the window, so a match exists only for an
            ' employee who is being written here.
            Dim dr As DataRow() = dst_employee.Tables(1).Select("emp_id=" & row("emp_id"))
            If dr.Length > 0 Then
                ' Clearing is needed here as well, or the employee parameters would also be sent
                ' to the login procedure.
                cmd.Parameters.Clear()
                cmd.CommandText = "update_hr_emp_login_data"
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Add("@emp_id", dr(0)("emp_id"))
                cmd.Parameters.Add("@login_id", dr(0)("login_id"))
                cmd.Parameters.Add("@password", dr(0)("password"))
                cmd.Parameters.Add("@sys_privilage_type_id", dr(0)("sys_privilage_type_id"))
                cmd.ExecuteNonQuery()
            End If

        Next
    End Sub
    ''' <summary>
    ''' Writes each fetched discount row through update_hr_employee_pos_discount. Only emp_id and
    ''' the three amounts are passed, with no id of the discount row itself.
    ''' </summary>
    Sub update_hr_employee_pos_discount(cmd As SqlCommand)
        mainprogress.Value += 1
        subprogress.Maximum = dst_employee_discount_list.Tables(0).Rows.Count
        subprogress.Value = 0

        For Each row As DataRow In dst_employee_discount_list.Tables(0).Rows
            Application.DoEvents()

            subprogress.Value += 1
            cmd.Parameters.Clear()
            cmd.CommandText = "update_hr_employee_pos_discount"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@emp_id", row("emp_id"))
            cmd.Parameters.Add("@disc_amt", row("disc_amt"))
            cmd.Parameters.Add("@disc_per", row("disc_per"))
            cmd.Parameters.Add("@max_amt", row("max_amt"))
            cmd.ExecuteNonQuery()
        Next
    End Sub
    ''' <summary>
    ''' Handles both privilege tables in one call and so takes two mainprogress steps: the types
    ''' from Tables(0), then the privileges from Tables(1). Both are always whole tables, because
    ''' load_Upload_data reads them without a date filter.
    ''' </summary>
    Sub update_sys_privilage_type_master(cmd As SqlCommand)
        mainprogress.Value += 1
        subprogress.Maximum = dst_employee_privilages.Tables(0).Rows.Count
        subprogress.Value = 0

        For Each row As DataRow In dst_employee_privilages.Tables(0).Rows
            Application.DoEvents()

            subprogress.Value += 1
            cmd.Parameters.Clear()
            cmd.CommandText = "update_sys_privilage_type_master"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@sys_privilage_type_id", row("sys_privilage_type_id"))
            ' The type id is sent as InputOutput, but nothing below reads the returned value.
            cmd.Parameters("@sys_privilage_type_id").Direction = ParameterDirection.InputOutput
            cmd.Parameters.Add("@sys_privilage_type_name", row("sys_privilage_type_name"))
            cmd.Parameters.Add("@company_master_id", row("company_master_id"))
            cmd.ExecuteNonQuery()

        Next
        ' Second step of this call, so that the two privilege loops together account for two of
        ' the fifteen mainprogress units.
        mainprogress.Value += 1
        subprogress.Maximum = dst_employee_privilages.Tables(1).Rows.Count
        subprogress.Value = 0

        For Each row As DataRow In dst_employee_privilages.Tables(1).Rows
            Application.DoEvents()

            subprogress.Value += 1
            cmd.Parameters.Clear()
            cmd.CommandText = "update_sys_privilage_master"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@sys_privilage_id", row("sys_privilage_id"))
            cmd.Parameters.Add("@sys_privilage_name", row("sys_privilage_name"))
            cmd.Parameters.Add("@module_id", row("module_id"))
            cmd.Parameters.Add("@description", row("description"))
            cmd.ExecuteNonQuery()
        Next
    End Sub
    ''' <summary>
    ''' Writes every filled DataSet to one branch connection in four transactions, committing each
    ''' before the next begins. The first batch holds employees, parameters, discounts, privileges,
    ''' branches, units, specifications, price list types and price lists. The second holds item
    ''' master, and the third the modifiers. The fourth holds item specifications, barcodes and item
    ''' prices, which carry item, unit and price list ids written in earlier batches. A failure
    ''' rolls back only the open batch; batches already committed stay on the branch.
    ''' </summary>
    Sub head_quartr_data_upload_inventory_data(ByVal cn As SqlConnection)
        ' The connection must arrive open. A closed one is disposed and nothing is written, and no
        ' line is added to the log.
        If cn.State <> ConnectionState.Open Then
            cn.Dispose()
            Return
        End If

        Dim cmd As SqlCommand = cn.CreateCommand
        cmd.CommandType = CommandType.StoredProcedure
        myTrans = cn.BeginTransaction
        cmd.Connection = cn
        ' SqlClient requires a command on a connection with a pending local transaction to be
        ' enlisted in it, or ExecuteNonQuery throws. Every update_ method runs on this command, so
        ' all its rows join the batch.
        cmd.Transaction = myTrans

        Try
            ' Tables.Count is 0 only when the task was not ticked. A ticked task with no changed
            ' rows still has an empty table: it logs a count of 0, runs no procedure and still
            ' takes its mainprogress step.
            If dst_employee.Tables.Count > 0 Then
                RichTextBox1.AppendText(vbCrLf & "Update " & "Employee " & dst_employee.Tables(0).Rows.Count)
                update_employee_master(cmd)
                Application.DoEvents()
            End If
            If dst_sys_parameter_master.Tables.Count > 0 Then
                RichTextBox1.AppendText(vbCrLf & "Update " & "System Parameters " & dst_sys_parameter_master.Tables(0).Rows.Count)
                update_sys_parameter_master(cmd)
                Application.DoEvents()
            End If
            If dst_employee_discount_list.Tables.Count > 0 Then
                RichTextBox1.AppendText(vbCrLf & "Update " & "Employee Discount List " & dst_employee_discount_list.Tables(0).Rows.Count)
                update_hr_employee_pos_discount(cmd)
                Application.DoEvents()
            End If
            If dst_employee_privilages.Tables.Count > 0 Then
                ' The logged count covers the privilege types only, not the privileges written in
                ' the same call.
                RichTextBox1.AppendText(vbCrLf & "Update " & "Employee Privilages  " & dst_employee_privilages.Tables(0).Rows.Count)
                update_sys_privilage_type_master(cmd)
                Application.DoEvents()
            End If
            If dst_sys_branch_master.Tables.Count > 0 Then
                RichTextBox1.AppendText(vbCrLf & "Update " & "Branches " & dst_sys_branch_master.Tables(0).Rows.Count)
                update_sys_branch_master(cmd)
                Application.DoEvents()
            End If
            If dst_inv_unit_master.Tables.Count > 0 Then
                RichTextBox1.AppendText(vbCrLf & "Update " & "Unit Master  " & dst_inv_unit_master.Tables(0).Rows.Count)
                update_inv_unit_master(cmd)
                Application.DoEvents()
            End If
            If dst_inv_specifications_master.Tables.Count > 0 Then
                RichTextBox1.AppendText(vbCrLf & "Update " & "Specification Master " & dst_inv_specifications_master.Tables(0).Rows.Count)
                update_inv_specifications_master(cmd)
                Application.DoEvents()
            End If
            If dst_inv_price_list_types.Tables.Count > 0 Then
                RichTextBox1.AppendText(vbCrLf & "Update " & "Price List Type Master" & dst_inv_price_list_types.Tables(0).Rows.Count)
                update_inv_price_list_types(cmd)
                Application.DoEvents()
            End If
            If dst_inv_price_list_master.Tables.Count > 0 Then
                RichTextBox1.AppendText(vbCrLf & "Update " & "Price List Master " & dst_inv_price_list_master.Tables(0).Rows.Count)
                update_inv_price_list_master(cmd)
                Application.DoEvents()
            End If
            ' Committing here keeps the first batch on the branch even if a later batch fails.
            myTrans.Commit()
            SqlConnection.ClearAllPools()
            ' A new command and transaction are needed because the committed transaction cannot
            ' take more work, and the old command still points at it.
            cmd = cn.CreateCommand
            cmd.CommandType = CommandType.StoredProcedure
            myTrans = cn.BeginTransaction
            cmd.Connection = cn
            cmd.Transaction = myTrans

            ' Item master has a batch of its own, after the units that its rows name by
            ' unit_master_id.
            If dst_inv_item_master.Tables.Count > 0 Then
                RichTextBox1.AppendText(vbCrLf & "Update " & "Item Master" & dst_inv_item_master.Tables(0).Rows.Count)
                update_inv_item_master(cmd)
                Application.DoEvents()
            End If
            myTrans.Commit()
            SqlConnection.ClearAllPools()
            cmd = cn.CreateCommand
            cmd.CommandType = CommandType.StoredProcedure
            myTrans = cn.BeginTransaction
            cmd.Connection = cn
            cmd.Transaction = myTrans
            ' Modifier details name items by item_master_id and units by unit_master_id, so they
            ' follow the item batch.
            If dst_pos_modifier_header.Tables.Count > 0 Then
                RichTextBox1.AppendText(vbCrLf & "Update " & "Pos Modifiers" & dst_pos_modifier_header.Tables(0).Rows.Count)
                update_pos_modifier_header(cmd)
                Application.DoEvents()
            End If
            myTrans.Commit()
            SqlConnection.ClearAllPools()
            cmd = cn.CreateCommand
            cmd.CommandType = CommandType.StoredProcedure
            myTrans = cn.BeginTransaction
            cmd.Connection = cn
            cmd.Transaction = myTrans

            ' Item specifications, barcodes and item prices all carry item_master_id. Item prices
            ' also name barcodes and price lists, so barcodes are written before prices in this
            ' last batch.
            If dst_inv_item_master_specifications.Tables.Count > 0 Then
                RichTextBox1.AppendText(vbCrLf & "Update " & "Item Specifications" & dst_inv_item_master_specifications.Tables(0).Rows.Count)
                update_inv_item_master_specifications(cmd)
                Application.DoEvents()
            End If
            If dst_inv_barcode_master.Tables.Count > 0 Then
                RichTextBox1.AppendText(vbCrLf & "Update " & "Item Barcode" & dst_inv_barcode_master.Tables(0).Rows.Count)
                update_inv_barcode_master(cmd)
                Application.DoEvents()
            End If
            If dst_inv_item_price_list.Tables.Count > 0 Then
                RichTextBox1.AppendText(vbCrLf & "Update " & "Item Price List" & dst_inv_item_price_list.Tables(0).Rows.Count)
                update_inv_item_price_list(cmd)
                Application.DoEvents()
            End If

            myTrans.Commit()
            SqlConnection.ClearAllPools()

            ' On success the connection is closed here. The Finally block disposes it again, which
            ' Dispose allows.
            cn.Close()
            cn.Dispose()
            cmd.Dispose()
            subprogress.Value = 0

            ' The bars are reset only on this path. After a failure they stay where the error left
            ' them until load_Upload_data or the next update_ method sets them again.
            mainprogress.Value = 0
            RichTextBox1.AppendText(vbCrLf & "Last Update On" & Now.ToString)
        Catch ex As Exception
            ' Disposing the connection and the open transaction rolls back the uncommitted batch.
            ' An SqlException raised during this cleanup is logged instead of thrown.
            Try
                RichTextBox1.AppendText(vbCrLf & ex.Message)
                cn.Dispose()
                myTrans.Dispose()
            Catch SQLEX As SqlException
                RichTextBox1.AppendText(vbCrLf & SQLEX.Message)
                cn.Dispose()
            End Try

        Finally
            ' Runs on both paths. myTrans is set here because BeginTransaction ran before the Try
            ' was entered.
            cn.Dispose()
            myTrans.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Sends the id, company and both names of each branch row changed in the window. The branch
    ''' options, including connection strings, are not among the parameters.
    ''' </summary>
    Sub update_sys_branch_master(cmd As SqlCommand)
        mainprogress.Value += 1
        subprogress.Maximum = dst_sys_branch_master.Tables(0).Rows.Count
        subprogress.Value = 0

        For Each row As DataRow In dst_sys_branch_master.Tables(0).Rows
            Application.DoEvents()

            subprogress.Value += 1
            cmd.Parameters.Clear()
            cmd.CommandText = "update_sys_branch_master"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@branch_master_id", row("branch_master_id"))
            cmd.Parameters.Add("@company_master_id", row("company_master_id"))
            cmd.Parameters.Add("@branch_master_en_name", row("branch_master_en_name"))
            cmd.Parameters.Add("@branch_master_ar_name", row("branch_master_ar_name"))

            cmd.ExecuteNonQuery()

        Next
    End Sub
    ''' <summary>
    ''' Writes each unit row changed in the window; it runs before item master and barcodes, whose
    ''' rows name units by unit_master_id.
    ''' </summary>
    Sub update_inv_unit_master(cmd As SqlCommand)
        mainprogress.Value += 1
        subprogress.Maximum = dst_inv_unit_master.Tables(0).Rows.Count
        subprogress.Value = 0

        For Each row As DataRow In dst_inv_unit_master.Tables(0).Rows
            Application.DoEvents()

            subprogress.Value += 1
            cmd.Parameters.Clear()
            cmd.CommandText = "update_inv_unit_master"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@unit_master_id", row("unit_master_id"))
            cmd.Parameters.Add("@unit_master_en_name", row("unit_master_en_name"))
            cmd.Parameters.Add("@unit_master_ar_name", row("unit_master_ar_name"))
            cmd.Parameters.Add("@unit_master_descr", row("unit_master_descr"))
            cmd.Parameters.Add("@active", row("active"))

            cmd.ExecuteNonQuery()

        Next
    End Sub
    ''' <summary>
    ''' Each specification is sent with its parent id as fetched. A parent that did not change in
    ''' the window is not sent along with its child.
    ''' </summary>
    Sub update_inv_specifications_master(cmd As SqlCommand)
        mainprogress.Value += 1
        subprogress.Maximum = dst_inv_specifications_master.Tables(0).Rows.Count
        subprogress.Value = 0

        For Each row As DataRow In dst_inv_specifications_master.Tables(0).Rows
            Application.DoEvents()

            subprogress.Value += 1
            cmd.Parameters.Clear()
            cmd.CommandText = "update_inv_specifications_master"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@specifications_id", row("specifications_id"))
            cmd.Parameters.Add("@specifications_parent_id", row("specifications_parent_id"))
            cmd.Parameters.Add("@specifications_en_name", row("specifications_en_name"))
            cmd.Parameters.Add("@specifications_ar_name", row("specifications_ar_name"))
            cmd.Parameters.Add("@active", row("active"))
            cmd.Parameters.Add("@specifications_description", row("specifications_description"))
            cmd.Parameters.Add("@sort", row("sort"))

            cmd.ExecuteNonQuery()

        Next
    End Sub
    ''' <summary>
    ''' Runs after update_inv_price_list_types in the same batch, because each row names its
    ''' price_list_type_id.
    ''' </summary>
    Sub update_inv_price_list_master(cmd As SqlCommand)
        mainprogress.Value += 1
        subprogress.Maximum = dst_inv_price_list_master.Tables(0).Rows.Count
        subprogress.Value = 0

        For Each row As DataRow In dst_inv_price_list_master.Tables(0).Rows
            Application.DoEvents()

            subprogress.Value += 1
            cmd.Parameters.Clear()
            cmd.CommandText = "update_inv_price_list_master"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@price_list_master_id", row("price_list_master_id"))
            cmd.Parameters.Add("@price_list_type_id", row("price_list_type_id"))
            cmd.Parameters.Add("@price_list_master_en_name", row("price_list_master_en_name"))
            cmd.Parameters.Add("@price_list_master_ar_name", row("price_list_master_ar_name"))
            cmd.Parameters.Add("@price_list_master_descr", row("price_list_master_descr"))
            cmd.Parameters.Add("@active", row("active"))

            cmd.ExecuteNonQuery()

        Next
    End Sub

    ''' <summary>
    ''' on_hand_qty is sent as it stands in the head-office row, together with the item's names,
    ''' unit and cost method.
    ''' </summary>
    Sub update_inv_item_master(cmd As SqlCommand)
        mainprogress.Value += 1
        subprogress.Maximum = dst_inv_item_master.Tables(0).Rows.Count
        subprogress.Value = 0
        For Each row As DataRow In dst_inv_item_master.Tables(0).Rows
            Application.DoEvents()

            subprogress.Value += 1
            cmd.Parameters.Clear()
            cmd.CommandText = "update_inv_item_master"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@item_master_id", row("item_master_id"))
            cmd.Parameters.Add("@item_master_en_name", row("item_master_en_name"))
            cmd.Parameters.Add("@item_master_ar_name", row("item_master_ar_name"))
            cmd.Parameters.Add("@unit_master_id", row("unit_master_id"))
            cmd.Parameters.Add("@inv_allocation_cost_method_id", row("inv_allocation_cost_method_id"))
            cmd.Parameters.Add("@on_hand_qty", row("on_hand_qty"))
            cmd.Parameters.Add("@active", row("active"))
            cmd.Parameters.Add("@item_code", row("item_code"))
            cmd.ExecuteNonQuery()
        Next
    End Sub

    ''' <summary>
    ''' Links items to specifications by their ids. It runs in the last batch, after both the
    ''' specifications and the items have been written.
    ''' </summary>
    Sub update_inv_item_master_specifications(cmd As SqlCommand)
        mainprogress.Value += 1
        subprogress.Maximum = dst_inv_item_master_specifications.Tables(0).Rows.Count
        subprogress.Value = 0

        For Each row As DataRow In dst_inv_item_master_specifications.Tables(0).Rows
            Application.DoEvents()

            subprogress.Value += 1
            cmd.Parameters.Clear()
            cmd.CommandText = "update_inv_item_master_specifications"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@item_master_specifications_id", row("item_master_specifications_id"))
            cmd.Parameters.Add("@item_master_id", row("item_master_id"))
            cmd.Parameters.Add("@specifications_id", row("specifications_id"))
            cmd.ExecuteNonQuery()
        Next
    End Sub

    ''' <summary>
    ''' Each barcode row names an item and a unit with a factor. It is written before item prices,
    ''' which refer to barcode_master_id.
    ''' </summary>
    Sub update_inv_barcode_master(cmd As SqlCommand)
        mainprogress.Value += 1
        subprogress.Maximum = dst_inv_barcode_master.Tables(0).Rows.Count
        subprogress.Value = 0

        For Each row As DataRow In dst_inv_barcode_master.Tables(0).Rows
            Application.DoEvents()

            subprogress.Value += 1
            cmd.Parameters.Clear()
            cmd.CommandText = "update_inv_barcode_master"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@barcode_master_id", row("barcode_master_id"))
            cmd.Parameters.Add("@item_master_id", row("item_master_id"))
            cmd.Parameters.Add("@barcode", row("barcode"))
            cmd.Parameters.Add("@barcode_name", row("barcode_name"))
            cmd.Parameters.Add("@unit_master_id", row("unit_master_id"))
            cmd.Parameters.Add("@factor", row("factor"))
            cmd.Parameters.Add("@active", row("active"))
            cmd.ExecuteNonQuery()
        Next
    End Sub

    ''' <summary>
    ''' Writes each price list type changed in the window, ahead of the price lists that refer to
    ''' it.
    ''' </summary>
    Sub update_inv_price_list_types(cmd As SqlCommand)
        mainprogress.Value += 1
        subprogress.Maximum = dst_inv_price_list_types.Tables(0).Rows.Count
        subprogress.Value = 0

        For Each row As DataRow In dst_inv_price_list_types.Tables(0).Rows
            Application.DoEvents()

            subprogress.Value += 1
            cmd.Parameters.Clear()
            cmd.CommandText = "update_inv_price_list_types"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@price_list_type_id", row("price_list_type_id"))
            cmd.Parameters.Add("@price_list_type_en_name", row("price_list_type_en_name"))
            cmd.Parameters.Add("@price_list_type_ar_name", row("price_list_type_ar_name"))
            cmd.Parameters.Add("@active", row("active"))

            cmd.ExecuteNonQuery()
        Next
    End Sub

    ''' <summary>
    ''' Each price row ties an item, one of its barcodes and a price list to sales, net and maximum
    ''' discount values. This is the last procedure of the last batch.
    ''' </summary>
    Sub update_inv_item_price_list(cmd As SqlCommand)
        mainprogress.Value += 1
        subprogress.Maximum = dst_inv_item_price_list.Tables(0).Rows.Count
        subprogress.Value = 0

        For Each row As DataRow In dst_inv_item_price_list.Tables(0).Rows
            Application.DoEvents()

            subprogress.Value += 1
            cmd.Parameters.Clear()
            cmd.CommandText = "update_inv_item_price_list"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@item_price_list_id", row("item_price_list_id"))
            cmd.Parameters.Add("@item_master_id", row("item_master_id"))
            cmd.Parameters.Add("@barcode_master_id", row("barcode_master_id"))
            cmd.Parameters.Add("@price_list_master_id", row("price_list_master_id"))
            cmd.Parameters.Add("@sales_price", row("sales_price"))
            cmd.Parameters.Add("@net_price", row("net_price"))
            cmd.Parameters.Add("@max_discount", row("max_discount"))
            cmd.ExecuteNonQuery()
        Next
    End Sub

    ''' <summary>
    ''' Fills dst_branches with the branches whose options mark them as connecting to head office,
    ''' together with their connection strings, and binds the rows to DataGridView1. The select
    ''' column comes back as a constant bit 1, so every listed branch starts ticked. Errors are
    ''' shown in a message box.
    ''' </summary>
    Sub load_branches()
        Try
            dst_branches = New DataSet
            Dim cn As SqlConnection = Get_Connection()
            ' isnull turns a missing connect_hq into False, so branches without a flag are left
            ' out. The string 'True' converts to and compares equal with a set bit.
            Dim sql As String = "SELECT     dbo.sys_branch_master.branch_master_en_name, dbo.sys_branch_master.branch_master_id, dbo.sys_branch_master_options.con_string, dbo.sys_branch_master_options.connect_hq,Convert(bit,1) as [select] FROM   dbo.sys_branch_master_options INNER JOIN dbo.sys_branch_master ON dbo.sys_branch_master_options.branch_master_id = dbo.sys_branch_master.branch_master_id where isnull(connect_hq,'False')= 'True'"
            Dim cmd As SqlCommand = New SqlCommand(sql, cn)
            cmd.CommandType = CommandType.Text
            Dim da As SqlDataAdapter = New SqlDataAdapter(cmd)
            da.Fill(dst_branches, "sys_branch_master")
            ' The head-office connection is released before the grid is bound; the rows remain in
            ' dst_branches.
            If Not IsNothing(cn) Then
                If cn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    cn.Close()
                End If
                cn.Dispose()
            End If
            cmd.Dispose()
            DataGridView1.DataSource = dst_branches
            DataGridView1.DataMember = "sys_branch_master"
            ' Every column is made read-only and then select is reopened, so the tick box is the
            ' only value the user can change.
            For Each colum As DataGridViewColumn In DataGridView1.Columns
                colum.ReadOnly = True
            Next
            DataGridView1.Columns("select").ReadOnly = False
            DataGridView1.Columns("con_string").Visible = False
            DataGridView1.Columns("connect_hq").Visible = False
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try

    End Sub

    ''' <summary>
    ''' Runs a whole transfer. It reads the ticked tasks once from head office, closes that
    ''' connection, then writes the same DataSets to each selected branch in grid order. The button
    ''' is disabled during the run and re-enabled in Finally even if an exception escapes.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        If dst_branches.Tables.Count > 0 Then
            Button4.Enabled = False
            Try
            Dim cn As SqlConnection
            RichTextBox1.Text = ""
            cn = Get_Connection()
            ' The data is read once, so every branch receives the same window's rows.
            load_Upload_data(cn)
            ' The head-office connection is released before any branch is contacted.
            If Not IsNothing(cn) Then
                SqlConnection.ClearAllPools()
                If cn.State = ConnectionState.Open Then
                    cn.Close()
                End If
                cn.Dispose()
            End If
            For Each row As DataRow In dst_branches.Tables(0).Rows

                ' connect_hq is already true for every listed row, since load_branches filters on
                ' it. The two null checks reject a missing connection string, which arrives from
                ' the database as DBNull rather than Nothing.
                If row("select") AndAlso row("connect_hq") AndAlso Not IsNothing(row("con_string")) AndAlso Not IsDBNull(row("con_string")) Then
                    RichTextBox1.AppendText("" & vbCrLf & "Start To Download From " & row("branch_master_en_name"))
                    Application.DoEvents()
                    ' Each branch gets its own connection built from its stored string, and
                    ' head_quartr_data_upload_inventory_data disposes it on every path.
                    Dim cntest As SqlConnection = Get_str_Connection(row("con_string"))
                    head_quartr_data_upload_inventory_data(cntest)
                    ' Logged whenever head_quartr_data_upload_inventory_data returns, because that
                    ' method catches its own errors. A failed branch shows its error message just
                    ' above this line.
                    RichTextBox1.AppendText("" & vbCrLf & "Finished Update " & row("branch_master_en_name"))
                    GC.Collect()
                End If
            Next
            Finally
                Button4.Enabled = True
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Writes each fetched header, then rebuilds its details and their items under the header id
    ''' the branch hands back. Details are reached only through their header, so a detail fetched
    ''' for its own modifiy_date is written only when its header was fetched too. For example,
    ''' header 12 coming back as 57 makes every detail and item of it carry pos_modifier_id 57.
    ''' </summary>
    Sub update_pos_modifier_header(cmd As SqlCommand)
        mainprogress.Value += 1
        subprogress.Maximum = dst_pos_modifier_header.Tables(0).Rows.Count
        subprogress.Value = 0
        Dim dst_main_item_uoms As New DataSet
        For Each row As DataRow In dst_pos_modifier_header.Tables(0).Rows
            Application.DoEvents()

            subprogress.Value += 1
            cmd.Parameters.Clear()
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "update_pos_modifier_header"
            cmd.Parameters.Add("@pos_modifier_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@pos_modifier_id").Value = row("pos_modifier_id")
            cmd.Parameters.Add("@pos_modifier_name", row("pos_modifier_name"))
            cmd.Parameters.Add("@pos_modifier_descr", row("pos_modifier_descr"))
            cmd.Parameters.Add("@pos_modifier_alt_name", row("pos_modifier_alt_name"))
            cmd.ExecuteNonQuery()
            ' The InputOutput parameter carries the id settled on by the branch procedure. It is
            ' read after ExecuteNonQuery and used for every detail and item of this header.
            Dim ModifierId As Integer = cmd.Parameters("@pos_modifier_id").Value
            '------------- accualt detail modifires
            cmd.Parameters.Clear()
            ' Every detail of this header is removed from the branch, matched by the source header
            ' id, before the fetched details are written again. A header in range was fetched with
            ' all its details, so only those deleted at the head office are not put back.
            cmd.CommandText = "delete pos_modifier_details where pos_modifier_id=@pos_modifier_id"
            cmd.CommandType = CommandType.Text
            cmd.Parameters.AddWithValue("@pos_modifier_id", row("pos_modifier_id"))
            cmd.ExecuteNonQuery()
            '--------- change detail items
            For Each draccualt As DataRow In dst_pos_modifier_details.Tables(0).Select("pos_modifier_id=" & row("pos_modifier_id"))
                Application.DoEvents()
                cmd.Parameters.Clear()
                cmd.CommandType = CommandType.Text
                ' Removes this detail id under any header, so a detail that sits under another
                ' header on the branch is cleared before it is written again under this one.
                cmd.CommandText = "delete  pos_modifier_details where pos_modifier_item_id=@pos_modifier_item_id"
                cmd.Parameters.AddWithValue("@pos_modifier_item_id", draccualt("pos_modifier_item_id"))
                cmd.ExecuteNonQuery()
                Application.DoEvents()
                cmd.Parameters.Clear()
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandText = "update_pos_modifier_details"
                cmd.Parameters.Add("@pos_modifier_item_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
                cmd.Parameters("@pos_modifier_item_id").Value = draccualt("pos_modifier_item_id")
                cmd.Parameters.Add("@pos_modifier_id", ModifierId)
                cmd.Parameters.Add("@item_master_id", draccualt("item_master_id"))
                cmd.Parameters.Add("@unit_master_id", draccualt("unit_master_id"))
                cmd.Parameters.Add("@factor", draccualt("factor"))
                cmd.Parameters.Add("@min_qty", draccualt("min_qty"))

                cmd.Parameters.Add("@max_qty", draccualt("max_qty"))
                cmd.Parameters.Add("@price", draccualt("price"))
                cmd.Parameters.Add("@qty", draccualt("qty"))
                cmd.ExecuteNonQuery()

                ' The detail id handed back by the procedure is the one under which the item rows
                ' are inserted.
                Dim accualmodifierId As Integer = cmd.Parameters("@pos_modifier_item_id").Value
                ' Items are matched by the source detail id. They were fetched only for details
                ' whose own modifiy_date is in the window, so a detail written only because its
                ' header changed brings no items.
                For Each child As DataRow In dst_pos_modifiers_item.Tables(0).Select("pos_modifier_item_id=" & draccualt("pos_modifier_item_id"))
                    cmd.Parameters.Clear()
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = "insert into pos_modifiers_item (pos_modifier_item_id, item_master_id, pos_modifier_id) values (@pos_modifier_item_id, @item_master_id, @pos_modifier_id)"
                    cmd.Parameters.Add("@pos_modifier_item_id", accualmodifierId)
                    cmd.Parameters.Add("@pos_modifier_id", ModifierId)
                    cmd.Parameters.Add("@item_master_id", child("item_master_id"))
                    cmd.ExecuteNonQuery()
                Next
            Next
        Next
    End Sub


    Private Sub CheckBox2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox2.CheckedChanged
        For Each row As DataRow In dst_task.Tables(0).Rows
            ' CheckState converts to the Boolean column as Unchecked (0) to False and Checked (1)
            ' to True. This handler also runs while the designer sets Checked, before frm_update_branches_Load
            ' adds the task rows, and the loop then has nothing to change.
            row("checked") = CheckBox2.CheckState
        Next
    End Sub

    Private Sub CheckedListBox1_ItemCheck(sender As Object, e As System.Windows.Forms.ItemCheckEventArgs)

    End Sub

    Private Sub CheckedListBox1_SelectedIndexChanged(sender As Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' A click anywhere in the checked cell flips the task's flag, which is_selected reads later.
    ''' Header clicks have a RowIndex of -1 and are ignored.
    ''' </summary>
    Private Sub DataGridView2_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        If e.RowIndex >= 0 AndAlso DataGridView2.Columns("checked").Index = e.ColumnIndex Then
            If DataGridView2.Rows(e.RowIndex).Cells("checked").Value = True Then
                DataGridView2.Rows(e.RowIndex).Cells("checked").Value = False

            Else
                DataGridView2.Rows(e.RowIndex).Cells("checked").Value = True
            End If

        End If
    End Sub

    Private Sub DataGridView2_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        ' A click on a task's box: after DataGridView2_CellClick has toggled the cell, Mono's check box
        ' toggles its own edit value back and commits it when the user moves on. That edit is dropped;
        ' Mono's CancelEdit leaves it marked changed, and the box painted it until the mark is cleared.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = DataGridView2.Columns("checked").Index Then
            DataGridView2.CancelEdit()
            DirectCast(DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex), DataGridViewCheckBoxCell).EditingCellValueChanged = False
            DataGridView2.InvalidateCell(e.ColumnIndex, e.RowIndex)
        End If
    End Sub

    ''' <summary>
    ''' Ticks or clears every branch at once. The checks allow for a change before load_branches has
    ''' filled dst_branches. CheckState converts to the bit column, with Checked giving True and
    ''' Unchecked giving False.
    ''' </summary>
    Private Sub chk_branches_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_branches.CheckedChanged
        If Not IsNothing(dst_branches) Then
            If dst_branches.Tables.Count > 0 Then
                For Each row As DataRow In dst_branches.Tables(0).Rows
                    row("select") = chk_branches.CheckState
                Next
            End If
        End If

    End Sub
End Class
