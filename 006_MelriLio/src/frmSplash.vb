' Runs terminal start-up behind a splash form. On load it sets the culture, reads the connection
' file, creates the licence object, gets the device id and checks the licence; Start_Pos then
' reads this terminal's row and Login shows the login dialog and runs the load routines in a fixed
' order. Those routines share one SqlConnection through Connect and fill shared datasets and
' values, and most of them update lbl_load and pump messages first so the splash repaints between
' blocking queries. Start_Pos must run before Login because it sets pos_id, branch_master_id and
' company_master_id, which the loads pass as parameters.
Imports syslic
Imports System.Data.SqlClient
Imports System.Threading

Public Class frmsplash

    ''' <summary>
    ''' Backing connection for Connect. It is reused across calls while it stays open and is
    ''' replaced when it is not.
    ''' </summary>
    Private cn2 As New SqlConnection

    ''' <summary>
    ''' Every read clears all connection pools before returning. Each load routine reads Connect at
    ''' least once, so each one triggers this clearing.
    ''' </summary>
    Public Property Connect As SqlConnection
        Get
            SqlConnection.ClearAllPools()
            ' In the designer no database call is made, and callers receive Nothing.
            If Me.DesignMode Then Return Nothing

            ' A connection in any state other than Open, including Closed or Broken, is swapped
            ' for whatever Get_Connection returns. The old object is simply dropped.
            If cn2.State <> ConnectionState.Open Then
                cn2 = Get_Connection()
            End If
            Return cn2
        End Get
        Set(ByVal value As SqlConnection)
            cn2 = value
        End Set
    End Property
#Region "load_function"
    Sub load_inv_price_list_master()
        Try
            ' Pumps pending window messages so the new lbl_load text is painted before the query
            ' blocks the UI thread.
            My.Application.DoEvents()
            lbl_load.Text = "Load Price List Master"
            dst_price_list = New DataSet
            ' Three SELECTs run in one batch, so the adapter returns three result sets in one
            ' round trip.
            Dim cmd As New SqlClient.SqlCommand("select * from inv_price_list_master;select * from inv_price_list_types;select * from sys_branch_price_list", Connect)
            cmd.CommandType = CommandType.Text
            Dim dp As New SqlClient.SqlDataAdapter(cmd)
            ' Fill names the extra result sets by adding suffixes to the given name, giving
            ' inv_price_list_master, inv_price_list_master1 and inv_price_list_master2. The lines
            ' below rename them by position, so the order of the SELECTs in the batch must match
            ' these names.
            dp.Fill(dst_price_list, "inv_price_list_master")
            dst_price_list.Tables(0).TableName = ("inv_price_list_master")
            dst_price_list.Tables(1).TableName = ("inv_price_list_types")
            dst_price_list.Tables(2).TableName = ("sys_branch_price_list")
            cmd.Dispose()
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Sub load_Vat_Group_Details()
        Try
            My.Application.DoEvents()
            lbl_load.Text = "Load Vat Types"
            Vat_Group_Details = New DataTable
            Dim cn As SqlConnection = Connect
            ' Joins each tax to its group, giving one row per tax in a group with the tax
            ' percentage and the group names.
            Dim sql As String = "SELECT  sys_tax_group_details.tax_group_id, sys_tax_master.tax_id, sys_tax_master.tax_en_name, sys_tax_master.tax_ar_name, sys_tax_master.percentage, sys_tax_group_master.tax_group_en_name, sys_tax_group_master.tax_group_ar_name FROM            sys_tax_master INNER JOIN  sys_tax_group_details ON sys_tax_master.tax_id = sys_tax_group_details.tax_id INNER JOIN   sys_tax_group_master ON sys_tax_group_details.tax_group_id = sys_tax_group_master.tax_group_id ;"
            Dim cmd As New SqlClient.SqlCommand(sql, cn)
            cmd.CommandType = CommandType.Text
            Vat_Group_Details.Load(cmd.ExecuteReader)
            ' Appends a synthetic group 0 with tax id 0, empty tax names, percentage 0 and both
            ' group names "Non". Values are given by position, in the column order of the SELECT
            ' above.
            Vat_Group_Details.Rows.Add("0", "0", "", "", 0, "Non", "Non")
            cmd.Dispose()
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub

    Sub load_sys_control_translations()
        Try
            dst_translation = New DataSet
            My.Application.DoEvents()
            lbl_load.Text = "Load Translations"
            ' The second SELECT returns only controls of the listed types. Fill names its table
            ' sys_control_translations1, and this routine does not rename it.
            Dim sql As String = "select * from sys_control_translations ;select * from sys_controls  where control_type in ('Label','RadioButton','Button','GroupBox','CheckBox','ToolStripMenuItem','ToolStripButton','CheckBox','TabControl','TabPage');"

            Dim cmd As New SqlClient.SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.Text
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dst_translation, "sys_control_translations")
            cmd.Dispose()
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Sub load_sys_call_centre_devices(call_centre_device_id As Integer)
        Try
            My.Application.DoEvents()
            lbl_load.Text = "Load Call Centre Informations"
            Dim tbl As New DataSet
            Dim sqlstr As String
            sqlstr = "load_sys_call_centre_devices"
            Dim cmd As New SqlClient.SqlCommand(sqlstr, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            ' The same stored procedure is called without a parameter in
            ' load_sys_call_centre_devices_list. Here it is given the device id from
            ' pos_call_centre.
            cmd.Parameters.Add("@call_centre_device_id", call_centre_device_id)
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(tbl, "load_sys_call_centre_devices")
            ' When the procedure returns no rows, pos_call_centre keeps its earlier values apart
            ' from nothing being assigned. Only the first row is used.
            If tbl.Tables.Count > 0 Then
                If tbl.Tables(0).Rows.Count > 0 Then
                    Dim r = tbl.Tables(0).Rows(0)
                    With pos_call_centre
                        .device_id = call_centre_device_id
                        .device_name = r("device_name")
                        .display_name = r("display_name")
                        .domain_name = r("domain_name")
                        .domain_port = r("domain_port")
                        .force_register = r("force_register")
                        .register_name = r("register_name")
                        .register_pass = r("register_pass")
                        .user_name = r("user_name")
                        ' Only call_code goes through IsNull. The other fields are assigned
                        ' directly from the row.
                        .call_code = IsNull(r("call_code"), "")
                    End With
                End If
            End If
            cmd.Dispose()
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Sub load_sys_addresses()
        Try
            dst_company_details = New DataSet
            dst_branches_details = New DataSet

            My.Application.DoEvents()
            lbl_load.Text = "Load Company And Branch Details"
            Dim tbl As New DataSet
            Dim sqlstr As String
            sqlstr = "load_sys_addresses"
            Dim cmd As New SqlClient.SqlCommand(sqlstr, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            ' Reads the company and branch ids set by Start_Pos, so this must run after step 9.
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(tbl, "load_sys_addresses")

            ' The procedure must return the company addresses first and the branch addresses
            ' second.
            tbl.Tables(0).TableName = ("companyaddress")
            tbl.Tables(1).TableName = ("branchaddress")


            ' Copy is needed because a DataTable can belong to only one DataSet. Adding tbl's own
            ' table to another DataSet would throw.
            dst_company_details.Tables.Add(tbl.Tables(0).Copy)
            dst_branches_details.Tables.Add(tbl.Tables(1).Copy)
            cmd.Dispose()
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Sub load_payment_type_offers()
        Try
            dst_offers = New DataSet
            My.Application.DoEvents()
            lbl_load.Text = "Load Offers"
            Dim tbl As New DataSet
            Dim sqlstr As String
            sqlstr = "load_payment_type_offers"
            Dim cmd As New SqlClient.SqlCommand(sqlstr, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dst_offers, "load_payment_type_offers")
            ' Expects at least two result sets from the procedure. A missing second set makes
            ' Tables(1) throw, and the catch reports it.
            dst_offers.Tables(0).TableName = ("offers")
            dst_offers.Tables(1).TableName = ("items")
            cmd.Dispose()
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Sub load_pos_kitchen_printer_master(branch_master_id As Integer)
        Try
            My.Application.DoEvents()
            lbl_load.Text = "Load Kitchen Printers"
            kitchenprinters = New DataSet
            ' Only printers of the given branch are returned, so an unknown branch gives an empty
            ' kitchenprinters table rather than an error.
            Dim sql As String = "select * from pos_kitchen_printer_master where branch_master_id =@branch_master_id"
            Dim cmd As New SqlClient.SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(kitchenprinters, "load_pos_kitchen_printer_master")
            kitchenprinters.Tables(0).TableName = "kitchenprinters"
            cmd.Dispose()
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Sub load_sys_call_centre_branch_menu()
        Try
            My.Application.DoEvents()
            lbl_load.Text = "Load Branch Menu"
            branch_menu = New DataSet
            Dim cmd As New SqlClient.SqlCommand("select * from sys_call_centre_branch_menu", Connect)
            cmd.CommandType = CommandType.Text
            Dim dp As New SqlClient.SqlDataAdapter(cmd)
            dp.Fill(branch_menu, "sys_call_centre_branch_menu")
            branch_menu.Tables(0).TableName = ("sys_call_centre_branch_menu")
            cmd.Dispose()
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Sub load_pos_kitchen_printer_items(branch_master_id As Integer)
        Try
            My.Application.DoEvents()
            lbl_load.Text = "Load Item Printers"
            itemprinters = New DataSet
            Dim cmd As New SqlClient.SqlCommand("load_pos_kitchen_printer_items", Connect)
            cmd.CommandType = CommandType.StoredProcedure
            ' Passes the parameter name without the @ prefix, unlike the other calls in this
            ' class.
            cmd.Parameters.Add("branch_master_id", branch_master_id)
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(itemprinters, "itemprinters")
            itemprinters.Tables(0).TableName = ("itemprinters")
            cmd.Dispose()
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Sub load_default_currency(branch_master_id As Integer)
        Try
            My.Application.DoEvents()
            lbl_load.Text = "Load Default Currency"
            Dim tbl As New DataSet
            Dim sqlstr As String
            ' Takes the payment type whose id is stored as the value of parameter 16 for this
            ' branch. Its decimal column sets the currency precision.
            sqlstr = "select * from sys_branch_payment_type_master where payment_type_id  in (select value from sys_parameter_value where sys_parameter_id=16 and branch_master_id=@branch_master_id)"
            Dim cmd As New SqlClient.SqlCommand(sqlstr, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(tbl, "load_default_currency")
            ' With no matching row, the user is told and 3 decimals are used. Otherwise the first
            ' row's decimal is used; for example, a value of 2 makes set_currency_format(2).
            If tbl.Tables("load_default_currency").Rows.Count = 0 Then
                MsgBox("PLease,set default currency for current branch")
                currency_decimal = 3
                set_currency_format(currency_decimal)
            Else
                currency_decimal = tbl.Tables(0).Rows(0)("decimal")
                set_currency_format(currency_decimal)
            End If
            cmd.Dispose()
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Sub load_sys_call_centre_devices_list()
        Try
            My.Application.DoEvents()
            lbl_load.Text = "Load Call Centre Devices"
            Dim tbl As New DataSet
            Dim sqlstr As String
            sqlstr = "load_sys_call_centre_devices"
            Dim cmd As New SqlClient.SqlCommand(sqlstr, Connect)
            cmd.CommandType = CommandType.StoredProcedure

            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(tbl, "load_sys_call_centre_devices")
            ' Exports the device list to an XML file under the application's temp folder instead
            ' of keeping it in memory.
            tbl.Tables(0).TableName = "load_sys_call_centre_devices"
            tbl.Tables("load_sys_call_centre_devices").WriteXml(Application.StartupPath & "\temp\sys_call_centre_devices.xml")
            cmd.Dispose()
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Sub load_pos_job_order_mode_list()
        Try
            My.Application.DoEvents()
            lbl_load.Text = "Load Job Order Mode List"
            dst_job_order_mode_list = New DataSet
            Dim sql As String = "select  * from pos_job_order_mode_list where  branch_master_id=@branch_master_id and company_master_id =@company_master_id order by sort"

            Dim cmd As New SqlClient.SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.Parameters.Add("@company_master_id", company_master_id)
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dst_job_order_mode_list, "load_pos_job_order_mode_list")
            dst_job_order_mode_list.Tables(0).TableName = "job_order_mode_list"
            cmd.Dispose()
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Sub load_pos_groups(branch_master_id As Integer)
        Dim sql As String
        Try
            My.Application.DoEvents()
            lbl_load.Text = "Load Pos Groups"
            group_dst = New DataSet
            ' sql starts as Nothing, and VB's & treats it as an empty string. A branch or parent
            ' id of 0 is turned into NULL, so isnull(@branch_master_id, branch_master_id) then
            ' matches every branch of the company.
            sql = sql & "if @branch_master_id = 0 set @branch_master_id = null ;if @specifications_parent_id =  0 set @specifications_parent_id = null;"
            ' @all receives the distinct value of parameter 14 for the company and branch. The
            ' group query then filters parents by that value.
            sql = sql & "declare @all nvarchar(4000) ;set @all = (select distinct value from sys_parameter_value where  sys_parameter_id=14 and  company_master_id=@company_master_id and branch_master_id  =  isnull(@branch_master_id ,branch_master_id)) ;"
            sql = sql & "if @specifications_parent_id is null  begin select (RANK() OVER (ORDER BY specifications_id DESC)) as id  ,specifications_id,specifications_parent_id,specifications_en_name,specifications_ar_name,menu_design,sort from inv_specifications_master where specifications_parent_id in ((@all)) order by sort   end ;"
            sql = sql & "if @specifications_parent_id is not null begin select (RANK() OVER (ORDER BY specifications_id DESC)) as id  ,specifications_id,specifications_parent_id,specifications_en_name,specifications_ar_name,menu_design,sort from inv_specifications_master where specifications_parent_id in ((@all)) order by sort  end ;"
            Dim cmd As New SqlClient.SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            ' Passing 0 makes @specifications_parent_id NULL through the first statement, so the
            ' first IF block produces the result set.
            cmd.Parameters.Add("@specifications_parent_id", 0)
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            ' group_dst ends up with two tables, load_pos_groups and group_price_list, filled by
            ' the two queries in turn.
            da.Fill(group_dst, "load_pos_groups")
            ' See the group price list 
            sql = "SELECT inv_item_price_list.price_list_master_id, inv_item_master_specifications.specifications_id, inv_price_list_master.queue_name, inv_item_price_list.sales_price" + vbCrLf _
                + "FROM     inv_item_master_specifications INNER JOIN" + vbCrLf _
                + "                  inv_item_price_list ON inv_item_master_specifications.item_master_id = inv_item_price_list.item_master_id INNER JOIN" + vbCrLf _
                + "                  inv_price_list_master ON inv_item_price_list.price_list_master_id = inv_price_list_master.price_list_master_id" + vbCrLf _
                + "GROUP BY inv_item_price_list.price_list_master_id, inv_item_master_specifications.specifications_id, inv_price_list_master.queue_name, inv_item_price_list.sales_price  "

            cmd.CommandType = CommandType.Text
            ' A fresh command replaces the first one. A new SqlCommand defaults to
            ' CommandType.Text.
            cmd = New SqlClient.SqlCommand(sql, Connect)
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            Dim da1 As New SqlClient.SqlDataAdapter(cmd)
            ' The grouped query gives one row per distinct combination of price list, group, queue
            ' name and sales price.
            da1.Fill(group_dst, "group_price_list")
            cmd.Dispose()

        Catch ex As Exception
            MsgBox(ex)
        End Try

    End Sub
    Sub load_cities_master()
        Try
            My.Application.DoEvents()
            lbl_load.Text = "Load Pos System City Details"

            Dim sqlstr As String
            sqlstr = "load_sys_city_master"
            Dim cmd As New SqlClient.SqlCommand(sqlstr, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            Dim tbl As New DataSet
            da.Fill(tbl, "load_sys_city_master")
            tbl.WriteXml(Application.StartupPath & "\temp\load_sys_city_master.xml")
            cmd.Dispose()
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Sub load_sys_branch_payment_type_master()
        Dim sql As String
        Try
            My.Application.DoEvents()
            lbl_load.Text = "Load Branch Payment Types"
            sql = sql + "SELECT     sys_payment_type_master.payment_type_en_name, sys_payment_type_master.payment_type_ar_name, sys_branch_payment_type_master.branch_payment_type_en_name,                        " _
                    + "sys_branch_payment_type_master.branch_payment_type_ar_name, sys_branch_payment_type_master.acc_id,                        " _
                    + "sys_branch_payment_type_master.payment_type_rate, sys_branch_payment_type_master.assign_to, sys_branch_payment_type_master.img_id,                        " _
                    + "sys_branch_payment_type_master.branch_payment_type_id, sys_branch_payment_type_master.payment_type_id, sys_branch_payment_type_master_images.img, 'old' AS status,                        " _
                    + "sys_branch_payment_type_master.rounding, sys_branch_payment_type_master.decimal, sys_branch_payment_type_master.percentage_taxes,                        " _
                    + "sys_branch_payment_type_master.amount_taxes FROM         sys_branch_payment_type_master INNER JOIN                       " _
                    + "sys_payment_type_master ON sys_branch_payment_type_master.payment_type_id = sys_payment_type_master.payment_type_id LEFT OUTER JOIN                       " _
                    + "sys_branch_payment_type_master_images ON sys_branch_payment_type_master.img_id = sys_branch_payment_type_master_images.img_id       where sys_branch_payment_type_master.branch_master_id = @branch_master_id ;"
            ' The second result set repeats the default-currency lookup from
            ' load_default_currency. Fill names it load_sys_branch_payment_type_master1.
            sql = sql + " select * from sys_branch_payment_type_master where payment_type_id  in (select value from sys_parameter_value where sys_parameter_id=16 and branch_master_id=@branch_master_id) ;"
            Dim cmd As New SqlClient.SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            dst_sys_branch_payment_type_master = New DataSet
            da.Fill(dst_sys_branch_payment_type_master, "load_sys_branch_payment_type_master")
            cmd.Dispose()
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Sub get_company_sys_parameter_value(company_master_id As Integer, branch_master_id As Integer)
        Try
            My.Application.DoEvents()
            lbl_load.Text = "Load Branch Parameters"
            branch_parameters = New DataSet
            ' A branch id of 0 becomes NULL, so the query then returns the parameter values of
            ' every branch of the company.
            Dim sql As String = "if @branch_master_id = 0 set @branch_master_id = null;select * from sys_parameter_value where  company_master_id=@company_master_id  and branch_master_id=isnull(@branch_master_id,branch_master_id);"
            Dim cmd As New SqlClient.SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(branch_parameters, "get_company_sys_parameter_value")
            cmd.Dispose()
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Sub get_sys_pos_parameter_value(sys_pos_id As Integer)
        Try
            My.Application.DoEvents()
            lbl_load.Text = "Load Pos Parameters"
            sys_pos_parameters = New DataSet
            ' Uses the shared branch_master_id rather than a parameter. The second result set
            ' holds this terminal's own sys_pos_master row.
            Dim sql As String = "select * from sys_pos_parameter_value where  sys_pos_id=@sys_pos_id and branch_master_id=@branch_master_id;select * from sys_pos_master where  sys_pos_id=@sys_pos_id and branch_master_id=@branch_master_id"
            Dim cmd As New SqlClient.SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@sys_pos_id", sys_pos_id)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            Dim da As New SqlClient.SqlDataAdapter(cmd)

            da.Fill(sys_pos_parameters, "get_sys_pos_parameter_value")
            cmd.Dispose()
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Sub load_sys_privilage_type_value(sys_privilage_type_id As Integer)
        Try
            My.Application.DoEvents()
            lbl_load.Text = "Load User Privilage"
            user_privilage = New DataSet
            Dim sqlstr As String
            sqlstr = "load_sys_privilage_type_value"
            Dim cmd As New SqlClient.SqlCommand(sqlstr, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@sys_privilage_type_id", sys_privilage_type_id)
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(user_privilage, "load_sys_privilage_type_value")
            cmd.Dispose()
        Catch ex As Exception
            MsgBox(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Returns the latest of the server's current time and the newest dates in several tables,
    ''' formatted as day, abbreviated month and year.
    ''' </summary>
    Function Get_MaxDate() As String
        Try

            Dim tn As New DataSet
            Dim sql As String
            sql = sql + "select getdate() as dt ;"
            sql = sql + "select max(doc_date)  as dt from purchase_header ;"
            sql = sql + "select max(doc_date)  as dt from inv_transfere_header ;"
            sql = sql + "select max(pos_shift_date) as dt from pos_shift_master ;"
            sql = sql + "select max(stamp) as dt from pos_job_order_master ;"
            sql = sql + "select max(createdate)  as dt from inv_item_master  ;"
            Dim cmd As New SqlClient.SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.Text
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            ' Fill produces six single-column tables, each holding one dt value, or NULL when its
            ' table is empty.
            da.Fill(tn, "lcn")
            cmd.Dispose()
            For Each t As DataTable In tn.Tables

                ' Merging every result set into the first table collects all the candidate dates
                ' in one table.
                tn.Tables(0).Merge(t, True)
            Next
            ' Drops NULLs and sorts descending, so the first row holds the latest date.
            Dim row() As DataRow = tn.Tables(0).Select("dt is not null", "dt desc")
            Dim dt As Date
            ' With no rows, dt keeps the default Date value and that value is what gets formatted.
            If row.Length > 0 Then
                dt = row(0)("dt")
            End If

            ' The "/" in the pattern is replaced by the culture's date separator, which
            ' frmsplash_Load sets to "/". For example, a date of 5 March gives "05/Mar/" followed
            ' by the year.
            Return Format(dt, "dd/MMM/yyyy")
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Function
#End Region
#Region "Register_Pos_License"
    ''' <summary>
    ''' A device that is already in sys_pos_master counts as registered and returns True without
    ''' showing a dialog. Otherwise frm_new_pos must close with OK. An exception shows its message
    ''' and the function returns the default False.
    ''' </summary>
    Public Function InsertNewPos(ByVal Register As String, device_id As String) As Boolean
        Try

            If Is_Device_Inserted(device_id, Register) = False Then
                Dim frm As New frm_new_pos
                frm.Register_ID = Register
                frm.Device_ID = device_id
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return True
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' This check also writes. When the device exists, its register column is updated before True
    ''' is returned.
    ''' </summary>
    Public Function Is_Device_Inserted(ByVal Device_ID As String, register As String) As Boolean
        Try
            Dim str As String = "select count(*) from sys_pos_master where device_id=@device_id;"
            Dim cmd As New SqlClient.SqlCommand(str, Connect)
            cmd.Parameters.Add("@device_id", Device_ID)
            Dim tbl As New DataTable
            tbl.Load(cmd.ExecuteReader)
            ' count(*) returns exactly one row, so the test depends on the count being above zero.
            If tbl.Rows.Count > 0 AndAlso tbl.Rows(0)(0) > 0 Then
                cmd = New SqlClient.SqlCommand("update sys_pos_master set register=@register where device_id=@device_id", Connect)
                ' A Nothing register is stored as an empty string.
                cmd.Parameters.AddWithValue("@register", If(register, ""))
                cmd.Parameters.AddWithValue("@device_id", Device_ID)
                cmd.ExecuteNonQuery()
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Reads Device_Id, so this must run after step 5 has set it. It returns reg_id from the first
    ''' matching row, or an empty string when the device has no row.
    ''' </summary>
    Public Function Get_POS_License_ref() As String
        Try
            Dim str As String = "select * from sys_pos_master where device_id=@device_id;"
            Dim cmd As New SqlClient.SqlCommand(str, Connect)
            cmd.Parameters.Add("@device_id", Device_Id)
            Dim tbl As New DataTable
            tbl.Load(cmd.ExecuteReader)
            If tbl.Rows.Count > 0 Then
                Return IsNull(tbl.Rows(0)("reg_id"), "")
            Else : Return ""
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Function
    ''' <summary>
    ''' Set in step 5 from Green. Used as the key into sys_pos_master by Get_POS_License_ref and
    ''' Start_Pos.
    ''' </summary>
    Public Property Device_Id As String
    ''' <summary>
    ''' Created in step 4 and used by IsLicened. Each retry through LoadGreen replaces it.
    ''' </summary>
    Public Property Green As syslic.solvilor
#End Region
    Public Sub Set_Receipt_Settings()
        Try
            ' With no stored printer_settings the fallback "?" is not valid XML, so Deserialize
            ' throws and the catch below builds the defaults.
            Dim settings_xml As String = IsNull(get_pos_parameter("printer_settings"), "?")
            Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(cls_receipt_settings))
            Dim reader As New System.IO.StringReader(settings_xml)
            Receipt_Settings = CType(serializer.Deserialize(reader), cls_receipt_settings)
            reader.Close()
            reader.Dispose()
        Catch ex As Exception
            ' Any failure, whether a missing or malformed setting or a type mismatch, leaves a new
            ' cls_receipt_settings with a fixed PeperSize.
            Receipt_Settings = New cls_receipt_settings
            Receipt_Settings.PeperSize = New Size(76, 3762)
        End Try
    End Sub
#Region "Login"
    ''' <summary>
    ''' Shows the login dialog and, after OK, runs every load routine. A cancelled dialog, a
    ''' FillPages failure or any exception ends the process.
    ''' </summary>
    Function Login() As Boolean
        Try
            Dim frm As New frm_login
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.Show()
                Me.BringToFront()
                ' The loads run in this order and all rely on the ids set by Start_Pos. A failing
                ' load only shows its error, and the remaining loads still run.
                load_sys_control_translations()

                load_sys_addresses()
                load_pos_kitchen_printer_master(branch_master_id)
                load_pos_kitchen_printer_items(branch_master_id)
                load_default_currency(branch_master_id)
                load_pos_job_order_mode_list()
                load_pos_groups(branch_master_id)
                get_company_sys_parameter_value(company_master_id, branch_master_id)

                get_sys_pos_parameter_value(pos_id)

                load_sys_privilage_type_value(sys_privilage_type_id)
                load_cities_master()
                load_payment_type_offers()
                load_sys_branch_payment_type_master()

                load_sys_call_centre_devices_list()
                load_sys_call_centre_branch_menu()
                load_inv_price_list_master()
                load_Vat_Group_Details()
                ' These parameter reads come after every load call above. Indexing (0) expects
                ' get_sys_pos_parameter to return at least one row; otherwise the exception
                ' reaches the outer catch and ends the process.
                printtokitchen = IsNull(get_sys_pos_parameter(BranchParameters.Print_To_Kitchen_After_Done_Process, False)(0)("value"), 0)
                Auto_Print_Sticker = IsNull(get_pos_parameter("auto_print_sticker"), 0)

                cashierprintername = IsNull(get_sys_pos_parameter(BranchParameters.Cashier_Printer_Name, False)(0)("value"), "")
                Set_Receipt_Settings()
                Default_price_list = IsNull(get_pos_parameter("default_price_list"), 1)
                Default_Inventory_master_id = IsNull(get_pos_parameter("inventory_master_id"), 1)

                GC.Collect()
                Application.DoEvents()
                ' pos_call_centre.device_id comes from the call_centre_device_id column in
                ' Start_Pos. A value of 0 or NULL skips the call-centre set-up.
                If pos_call_centre.device_id > 0 Then
                    load_sys_call_centre_devices(pos_call_centre.device_id)
                    frm_new_main.Call_centre1.InitializeSoftPhone()
                    Application.DoEvents()
                End If

                If FillPages() = True Then
                    GC.Collect()
                    ' Success is reported through the form's DialogResult. The function itself
                    ' returns no explicit value.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                Else
                    End
                End If

            Else
                End
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Function
#End Region
    Private Sub frmsplash_Leave(sender As Object, e As EventArgs) Handles Me.Leave

    End Sub
    ''' <summary>
    ''' Stores the remaining day count from Green only when the awaited check passes.
    ''' </summary>
    Public Async Function IsLicened(ref As String) As Task(Of Boolean)
        Dim result As Boolean = Await Green.Is_Licened_DeviceAsync(ref)
        If result Then
            Remaining_License = Green.Remaining_Day()
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Steps 7 to 10, run after a passed licence check: the terminal row, its registration, the
    ''' module state and Login. Returns False when step 8 has just registered the terminal, so that
    ''' the caller starts again from the licence instance; True once Login has run.
    ''' </summary>
    Public Function Start_Pos() As Boolean
        ' Step 7: Query sys_pos_master
        EventLog.Message("Step 7: Querying sys_pos_master", EventLogEntryType.Information)

        ' TOP(1) picks a single row even if the device id appears more than once. The subqueries
        ' add the branch and company names used for the labels in step 9.
        Dim qrystr As String = "
            SELECT TOP(1) *,
                (SELECT branch_master_en_name FROM sys_branch_master WHERE branch_master_id = sys_pos_master.branch_master_id) AS branch_master_en_name,
                (SELECT company_master_en_name FROM sys_company_master WHERE company_master_id = sys_pos_master.company_master_id) AS company_name
            FROM sys_pos_master 
            WHERE device_id = @DeviceID"

        ' Using disposes the command on every exit path, including the Return False after
        ' registration.
        Using cmd As New SqlClient.SqlCommand(qrystr, Connect)
            cmd.Parameters.AddWithValue("@DeviceID", Device_Id)
            Dim ds As New DataSet
            Dim adp As New SqlClient.SqlDataAdapter(cmd)
            adp.Fill(ds, "pos")

            If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
                Dim row As DataRow = ds.Tables(0).Rows(0)
                ' A terminal counts as unregistered when its name is empty or NULL, or when its
                ' branch id is 0 or NULL.
                If IsNull(row("sys_pos_name"), "") = "" OrElse IsNull(row("branch_master_id"), 0) = 0 Then
                    ' If the POS is not registered, prompt user to register a new POS
                    EventLog.Message("Step 8: Prompting for new POS registration", EventLogEntryType.Warning)
                    Dim frm As New frm_new_pos With {
                        .Device_ID = Device_Id
                    }
                    ' Cancelling registration ends the process. After OK, False sends
                    ' frmsplash_Load back to LoadGreen, so the row is read again through a fresh
                    ' licence check.
                    If frm.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                        End
                    Else
                        Return False
                    End If
                End If
                EventLog.Message("Step 9: Setting POS and system data", EventLogEntryType.Information)

                ' These values are the state Login's loads depend on, so they must be assigned
                ' before Login is called.
                pos_id = row("sys_pos_id")
                pos_call_centre.device_id = IsNull(row("call_centre_device_id"), 0)
                frm_new_main.lbl_posid.Text = row("sys_pos_id").ToString
                branch_master_id = row("branch_master_id")
                company_master_id = row("company_master_id")
                frm_new_main.lbl_branch_name.Text = IsNull(row("branch_master_en_name"), "No Name")
                frm_new_main.lbl_company_name.Text = row("company_name").ToString
                company_name = row("company_name").ToString
                branch_name = row("branch_master_en_name").ToString

                ' Step 10: Go to login
                EventLog.Message("Step 10: Calling Login", EventLogEntryType.Information)
                ' Login's own result is not checked here, so Start_Pos returns True whenever Login
                ' returns.
                Login()
                Return True
            Else
                ' A device with no sys_pos_master row ends the process here.
                EventLog.Message("Step 7b: No data returned from sys_pos_master", EventLogEntryType.Error)
                End
            End If
        End Using
    End Function

    ''' <summary>
    ''' Because this is an Async Sub, the Await in step 6 returns control to the message loop. The
    ''' rest of the method then continues on the UI thread once the licence check completes.
    ''' </summary>
    Public Async Sub frmsplash_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Step 1: Log to Event Log
            EventLog.Message("Step 1: Setting Culture Info", EventLogEntryType.Information)

            ' en-us is used as the base, with its date and time patterns overridden. The "/"
            ' separator is what Format in Get_MaxDate relies on.
            Dim cInfo As New Globalization.CultureInfo("en-us")
            Dim dateFormatInfo As New Globalization.DateTimeFormatInfo With {
                .DateSeparator = "/",
                .LongDatePattern = "dd-MMMM-yyyy",
                .ShortDatePattern = date_frmt,
                .LongTimePattern = "hh:mm:ss tt",
                .ShortTimePattern = "hh:mm tt"
            }
            cInfo.DateTimeFormat = dateFormatInfo
            ' Setting the application culture and both thread cultures keeps formatting and
            ' parsing consistent on this thread.
            Application.CurrentCulture = cInfo
            Threading.Thread.CurrentThread.CurrentCulture = cInfo
            Threading.Thread.CurrentThread.CurrentUICulture = cInfo

            ' Step 2: Log directory creation
            EventLog.Message("Step 2: Creating temp directory if not exist", EventLogEntryType.Information)
            If Not System.IO.Directory.Exists(temp_dir) Then
                System.IO.Directory.CreateDirectory(temp_dir)
            End If

            My.Application.DoEvents()
            lbl_load.Text = "Load Connections Details"

            ' Step 3: Loading connections
            EventLog.Message("Step 3: Loading connection file", EventLogEntryType.Information)
            ' Without a connection file there is nothing to connect to, so the process ends.
            If Not load_connection_file() Then
                EventLog.Message("Step 3b: Connection file failed to load", EventLogEntryType.Error)
                End
                Exit Sub
            End If
' Retry target for Start_Pos returning False after a new terminal registration. It rebuilds the
' licence object, device id and reference and checks the licence again.
LoadGreen:
            ' Step 4: SolviLor license instance
            EventLog.Message("Step 4: Creating SolviLor license instance", EventLogEntryType.Information)
            ' Built from selectedConnection, which load_connection_file is expected to have set.
            Green = New syslic.solvilor(selectedConnection, "REST")

            ' Step 5: Get Device ID
            EventLog.Message("Step 5: Getting device ID", EventLogEntryType.Information)
            Device_Id = Green.Get_Device_ID()

            ' Read before the licence check so that the terminal's stored reg_id can be passed to
            ' IsLicened.
            Dim regRef As String = Get_POS_License_ref()

            ' Step 6: Checking license
            EventLog.Message("Step 6: Checking license", EventLogEntryType.Information)
            ' A failed licence check ends the process. A passed one continues to Start_Pos.
            If Await IsLicened(regRef) Then
                ' Steps 7 to 10 (Start_Pos); a terminal just registered in step 8 starts again at step 4.
                If Not Start_Pos() Then GoTo LoadGreen
            Else
                EventLog.Message("Step 6b: License check failed", EventLogEntryType.Error)
                End
                Exit Sub
            End If

        Catch ex As Exception
            ' Step: Log exception to Event Viewer
            MsgBox("Error in frmsplash_Load: " & ex.Message & vbCrLf & ex.StackTrace, MsgBoxStyle.Critical)
            ' The exception is shown and logged, but End is not called, so the splash form stays
            ' open.
            EventLog.Message("Exception in frmsplash_Load: " & ex.ToString(), EventLogEntryType.Error)
        End Try
    End Sub

End Class
