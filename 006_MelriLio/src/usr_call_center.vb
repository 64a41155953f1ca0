' Drives a call-center screen for one phone call. find_customer looks the caller up by phone
' number and hands the ids it finds to select_customer, which reloads dst_customer and binds the
' name boxes and the first address row to the text boxes. The operator can answer, hold, hang up,
' forward or transfer the call held in frm_new_main.Call_centre1.phoneCall, and each such step is
' passed to update_sys_call_history_master with the caller, customer_id and an event label. Taking
' an order first saves the customer and its address rows in one transaction
' (update_customer_master), then Update_call_centre copies customer_id, address_id and the order
' mode onto the job order of the frm_pos window and disposes this screen. customer_id and
' address_id are shared state that loading, saving, city changes and block lookups all overwrite,
' so their value at order time depends on the order of these calls.
Imports Ozeki.VoIP
Imports System.Data.SqlClient
Imports System.Media

Public Class usr_call_center
    ''' <summary>
    ''' Backing field for customer_name; the setter writes to lbl_phone only for a non-empty name,
    ''' so an empty name leaves the label showing what it had, such as the caller's number.
    ''' </summary>
    Private custname As String
    Public Property customer_name() As String
        Get
            Return custname
        End Get
        Set(ByVal Value As String)
            custname = Value
            If Value <> "" Then
                Me.lbl_phone.Text = custname
            End If
        End Set
    End Property
    Private _customer_id As String
    ''' <summary>
    ''' Held as text; "0" marks a customer not yet in the database. select_customer sets it, and
    ''' update_customer_master swaps it for the id the save procedure writes back.
    ''' </summary>
    Public Property customer_id() As String
        Get
            Return _customer_id
        End Get
        Set(ByVal value As String)
            _customer_id = value
        End Set
    End Property
    ''' <summary>
    ''' Read only by find_customer's no-match branch, so it must be set before that call for the
    ''' number to reach txt_mobile.
    ''' </summary>
    Public mobile As String
    ''' <summary>
    ''' Text id of the address the order will use; "0" means none. find_customer, select_customer,
    ''' update_addresses and a city change all overwrite it.
    ''' </summary>
    Public address_id As String

    ''' <summary>
    ''' Only the first row returned by find_called_customer is used, so when two customers share a
    ''' number the first returned one is taken.
    ''' </summary>
    Public Sub find_customer(mobilephone As String)

        ' Lets pending window messages run, so the screen can paint before the query blocks the UI
        ' thread.
        Application.DoEvents()
        Dim conn As SqlConnection
        conn = Get_Connection()
        Dim dst As New DataSet()

        Dim query As String = "find_called_customer"
        Dim cmd As New SqlCommand(query, conn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Add("@phone", mobilephone)
        Dim da As New SqlDataAdapter(cmd)


        da.Fill(dst, "find_called_customer")


        If dst.Tables(0).Rows.Count > 0 Then
            ' The customer_name setter skips empty names, so the next line writes the label again
            ' with "Unknown Name" as the fallback so it is never left stale.
            Me.customer_name = mymodule.IsNull(dst.Tables(0).Rows(0)("customer_name_en"), "")
            Me.lbl_phone.Text = mymodule.IsNull(dst.Tables(0).Rows(0)("customer_name_en"), "Unknown Name")


            customer_id = dst.Tables(0).Rows(0)("customer_id")
            address_id = mymodule.IsNull(dst.Tables(0).Rows(0)("address_id"), "0")
            select_customer(customer_id, address_id)

        Else
            ' An unknown caller gets "0" and a blank new customer and address from
            ' select_customer.
            customer_id = 0
            select_customer(customer_id, 0)
            ' Set after select_customer, because that call rebinds txt_mobile to a blank address
            ' row and would overwrite an earlier value. Through the OnPropertyChanged binding, the
            ' number also lands in that row's mobile column.
            txt_mobile.Text = mobile

        End If

        If IsNothing(conn) = False Then
            If conn.State = ConnectionState.Open Then
                ' ClearAllPools empties the pools of every connection string in the process, not
                ' only this one, before the connection is closed.
                SqlConnection.ClearAllPools()
                conn.Close()
            End If
            conn.Dispose()
        End If
        cmd.Dispose()
        da.Dispose()
    End Sub
    Public Event Status_changed(st As String)
    Public Event Ok_()
    Dim id As Integer

    ''' <summary>
    ''' Returns True only once the job order on frm_pos carries this customer. Each Exit Function
    ''' path returns the default False, and so does the Catch after its message. On success the
    ''' screen disposes itself.
    ''' </summary>
    Public Function Update_call_centre(jobordermodeid As Integer) As Boolean
        Try

            If IsNothing(Me.cmb_city.SelectedValue) Then
                MsgBox("Please ,select zone area !!")
                Exit Function
            End If

            ' Saves first so customer_id and address_id hold database ids before they are copied
            ' onto the order. A failed save (its message shown) takes no order.
            If Not update_customer_master() Then Exit Function
            Dim scr As frm_pos

            ' frmpos holds the window handle of the open frm_pos. If no control has that handle,
            ' scr is Nothing and the next call throws, which the Catch reports.
            scr = CType(frm_pos.FromHandle(frmpos), frm_pos)

            scr.clear_bill(True, False) ' new job order


            ' The delivery row is filled from the first address row of dst_customer, which
            ' select_customer reloaded at the end of the save above.
            If scr.dst_job_order.Tables("delivery").Rows.Count = 0 Then
                Dim rowd As DataRow = scr.dst_job_order.Tables("delivery").Rows.Add

                rowd("city_id") = IsNull(dst_customer.Tables(1).Rows(0)("city_id"), 0)
                rowd("srv_percentage") = IsNull(dst_customer.Tables(1).Rows(0)("srv_percentage"), 0)
                rowd("srv_amount") = IsNull(dst_customer.Tables(1).Rows(0)("srv_amount"), 0)
                rowd("branch_master_id") = IsNull(dst_customer.Tables(1).Rows(0)("branch_master_id"), 0)
                rowd("branch_master_en_name") = IsNull(dst_customer.Tables(1).Rows(0)("branch_master_en_name"), 0)

                scr.dst_job_order.AcceptChanges()
            End If
            ' Assumes the order table already holds a row at index 0; if it does not, this throws
            ' and the Catch reports it.
            scr.dst_job_order.Tables("order").Rows(0)("customer_id") = customer_id
            scr.dst_job_order.Tables("order").Rows(0)("address_id") = address_id
            scr.dst_job_order.Tables("order").Rows(0)("job_order_mode_id") = jobordermodeid 'Select order mode 
            scr.job_order_mode_id = jobordermodeid
            scr.dst_job_order.AcceptChanges()
            scr.update_job_total()
            scr.lbl_customer.Text = Me.txt_customer_name.Text
            If scr.dst_job_order.Tables("delivery").Rows.Count = 0 Then
                Dim rowd As DataRow = scr.dst_job_order.Tables("delivery").Rows.Add

                rowd("city_id") = IsNull(dst_customer.Tables(1).Rows(0)("city_id"), 0)
                rowd("srv_percentage") = IsNull(dst_customer.Tables(1).Rows(0)("srv_percentage"), 0)
                rowd("srv_amount") = IsNull(dst_customer.Tables(1).Rows(0)("srv_amount"), 0)
                rowd("branch_master_id") = IsNull(dst_customer.Tables(1).Rows(0)("branch_master_id"), 0)
                rowd("branch_master_en_name") = IsNull(dst_customer.Tables(1).Rows(0)("branch_master_en_name"), 0)

                scr.dst_job_order.AcceptChanges()
            End If
            ' Overrides the label set earlier, so an empty name shows as "Unknown Name".
            If Me.txt_customer_name.Text = "" Then
                scr.lbl_customer.Text = "Unknown Name"
            Else
                scr.lbl_customer.Text = Me.txt_customer_name.Text
            End If
            scr.job_order_mode_id = jobordermodeid
            ' Dispose does not leave the method, so True is still returned, and callers then read
            ' customer_id from the disposed screen.
            Me.Dispose()
            Return True
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Function

    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        ' The delivery order mode comes from a branch parameter, with 1 as the fallback when its
        ' value is null.
        Dim jobordermodeid As Integer = IsNull(get_parameter(BranchParameters.Call_Centre_Screen_Delivery_Order_Mode_ID, False)(0)("value"), 1)
        ' The order is taken even with no call active; only the history entry is skipped then.
        If Not Update_call_centre(jobordermodeid) OrElse IsNothing(frm_new_main.Call_centre1.phoneCall) Then Exit Sub
        update_sys_call_history_master(frm_new_main.Call_centre1.phoneCall.DialInfo.CallerID, customer_id, "Start Take Order", frm_new_main.Call_centre1.phoneCall.DialInfo.SIPCallerID.DisplayName, login_emp_id)
    End Sub


    ''' <summary>
    ''' Saves the customer and every address row in one transaction, then reloads them through
    ''' select_customer so dst_customer and the bound boxes show the saved ids. Failure shows a
    ''' message, puts back the previous customer_id and returns False.
    ''' </summary>
    Public Function update_customer_master() As Boolean
        Dim sql_conn As SqlConnection
        sql_conn = Get_Connection()
        Dim cmd As SqlCommand = sql_conn.CreateCommand
        Dim row As DataRow

        cmd.CommandType = CommandType.StoredProcedure
        ' BeginTransaction needs the connection from Get_Connection to be open already. myTrans is
        ' a field so update_addresses can roll it back on the same command.
        myTrans = sql_conn.BeginTransaction
        cmd.Connection = sql_conn
        cmd.Transaction = myTrans
        ' Kept so a failed save does not leave customer_id holding an id whose row was never
        ' committed.
        Dim saved_customer_id As String = customer_id
        Try
            cmd.CommandText = "update_sl_customer_master"
            ' InputOutput: "0" goes in for a new customer, and the procedure writes the stored id
            ' back into the same parameter.
            cmd.Parameters.Add("@customer_id", SqlDbType.VarChar, 50).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@customer_id").Value = customer_id
            cmd.Parameters.Add("@customer_name_en", IsNull(txt_customer_name.Text, "Unknown Name"))
            cmd.Parameters.Add("@customer_name_ar", txt_other_name.Text)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.ExecuteNonQuery()
            customer_id = cmd.Parameters("@customer_id").Value

            delete_addresses(cmd)


            ' Includes the blank "new" row that select_customer adds when the customer had no
            ' address, so that row is saved too.
            For Each row In Me.dst_customer.Tables("address").Rows
                update_addresses(cmd, customer_id, row)
            Next

            myTrans.Commit()

            If IsNothing(sql_conn) = False Then
                If sql_conn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    sql_conn.Close()
                End If
                sql_conn.Dispose()
            End If
            cmd.Dispose()
            ' By now address_id holds the id written back for the last address row saved.
            select_customer(customer_id, address_id)
            Return True

        Catch e As Exception
            customer_id = saved_customer_id
            Try
                myTrans.Dispose()
                MsgBox(e.Message)
            Catch ex2 As SqlException
                If myTrans.Connection IsNot Nothing Then
                    Console.WriteLine(("An exception of type " + (ex2.GetType.ToString + " was encountered while attempting to roll back the transaction.")))
                End If
            End Try
            Console.WriteLine(("An exception of type " + (e.GetType.ToString + "was encountered while inserting the data.")))
            Console.WriteLine("Neither record was written to database.")
        Finally
            myTrans.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Reads the city list from an XML file in temp_dir and binds it to cmb_city, then selects the
    ''' branch's default delivery city when the list has any entries.
    ''' </summary>
    Public Sub load_cities_master()
        Try

            Dim dst As New DataSet
            dst.ReadXml(temp_dir & "\load_sys_city_master.xml")
            Me.cmb_city.DataSource = dst.Tables("load_sys_city_master")
            Me.cmb_city.DisplayMember = "city_en_name"
            Me.cmb_city.ValueMember = "city_id"
            Me.txt_branch.DataBindings.Clear()
            ' Bound to the same DataTable as cmb_city's data source, so both share one position in
            ' the binding context and txt_branch shows the branch of whichever city is selected.
            Me.txt_branch.DataBindings.Add("Text", dst.Tables("load_sys_city_master"), "branch", True, DataSourceUpdateMode.OnPropertyChanged)

            If Me.cmb_city.Items.Count > 0 Then

                Me.cmb_city.SelectedValue = IsNull(get_parameter(BranchParameters.Default_Delivery_City_ID, False)(0)("value"), 0)
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Public Sub delete_addresses(ByVal cmd As SqlCommand)
    End Sub


    ''' <summary>
    ''' Reuses the caller's command and transaction. Parameters are cleared first so those of the
    ''' customer procedure do not carry over. The id written back for this row is left in
    ''' address_id.
    ''' </summary>
    Public Function update_addresses(ByVal cmd As SqlCommand, ByVal customer_id As String, ByVal dr As DataRow) As Boolean
        Try

            cmd.Parameters.Clear()
            cmd.CommandText = "update_sys_address_master"
            cmd.Parameters.Add("@address_id", SqlDbType.VarChar, 50).Direction = ParameterDirection.InputOutput
            ' Rows marked "new" are sent with "0" so the procedure creates them; loaded rows keep
            ' their own id.
            If dr("status") = "new" Then
                cmd.Parameters("@address_id").Value = "0"
            Else
                cmd.Parameters("@address_id").Value = dr("address_id")
            End If

            ' Uses the field, which update_customer_master has just set to the returned customer
            ' id, so it matches the customer_id argument.
            cmd.Parameters.Add("@objectid", Me.customer_id)
            cmd.Parameters.Add("@address_type_id", 1)
            ' Every saved address row gets the city currently selected in cmb_city.
            cmd.Parameters.Add("@city_id", Me.cmb_city.SelectedValue)
            cmd.Parameters.Add("@area_id", 0)
            cmd.Parameters.Add("@block", dr("block"))
            cmd.Parameters.Add("@road", dr("road"))
            cmd.Parameters.Add("@building", dr("building"))
            cmd.Parameters.Add("@flat", dr("flat"))
            cmd.Parameters.Add("@fax", dr("fax"))
            cmd.Parameters.Add("@mobile", dr("mobile"))
            cmd.Parameters.Add("@phone", dr("phone"))
            cmd.Parameters.Add("@email", dr("email"))
            cmd.Parameters.Add("@website", dr("website"))
            cmd.Parameters.Add("@other", dr("other"))

            cmd.ExecuteNonQuery()
            address_id = cmd.Parameters("@address_id").Value

        Catch e As Exception
            ' Rolls back here and rethrows, so update_customer_master's Catch still puts
            ' customer_id back and no row stays written.
            myTrans.Rollback()
            MsgBox(e, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            Throw
        End Try
    End Function


    ''' <summary>
    ''' Reloads the city list after the country dialog closes, so the combo shows what was added
    ''' there.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Dim scr As New frm_sys_country_master
        scr.ShowDialog()
        load_cities_master()
    End Sub

    ''' <summary>
    ''' Opens the area dialog with its city locked to the one selected here. Nothing opens while no
    ''' city is selected.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs)

        If Not IsNothing(Me.cmb_city.SelectedValue) Then
            Dim scr As New frm_sys_area_master
            scr.cmb_city.Enabled = False
            scr.load_cities_master()
            scr.cmb_city.SelectedValue = Me.cmb_city.SelectedValue
            scr.load_area_master()
            scr.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' Table 0 holds the customer row and table 1, renamed "address", the addresses. Each
    ''' select_customer replaces the whole DataSet, which drops any unsaved edits.
    ''' </summary>
    Public dst_customer As DataSet
    Dim myTrans As SqlTransaction
    ''' <summary>
    ''' Loads a customer and its addresses and binds the boxes to the first row of each table. A
    ''' customer or address that is not found gets a blank row with status "new", and customer_id
    ''' becomes "0". Errors only show a message, which can leave dst_customer half loaded.
    ''' </summary>
    Public Sub select_customer(customer_id As String, address_id As String)
        Try
            Dim conn As SqlConnection
            conn = Get_Connection()
            dst_customer = New DataSet()

            Dim query As String = "load_sl_customer_master"
            Dim cmd As New SqlCommand(query, conn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@customer_id", customer_id)
            cmd.Parameters.Add("@address_id", address_id)
            Dim da As New SqlDataAdapter(cmd)


            da.Fill(dst_customer, "load_sl_customer_master") 'import table from select query 



            If IsNothing(conn) = False Then
                If conn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    conn.Close()
                End If
                conn.Dispose()
            End If
            cmd.Dispose()
            da.Dispose()

            ' The procedure must return at least two result sets, or this throws and the Catch
            ' reports it.
            Me.dst_customer.Tables(1).TableName = "address"


            ' Clearing first is required: adding a second binding to the same Text property
            ' throws.
            Me.txt_customer_name.DataBindings.Clear()
            Me.txt_other_name.DataBindings.Clear()

            If Me.dst_customer.Tables(0).Rows.Count > 0 Then

                Dim dr As DataRow = dst_customer.Tables("load_sl_customer_master").Rows(0)
                Me.customer_id = dr("customer_id")
                ' Known customers commit name edits on validation. New customers below use
                ' OnPropertyChanged, so each keystroke reaches the row.
                Me.txt_customer_name.DataBindings.Add("Text", dst_customer.Tables(0), "customer_name_en", True, DataSourceUpdateMode.OnValidation)
                Me.txt_other_name.DataBindings.Add("Text", dst_customer.Tables(0), "customer_name_ar", True, DataSourceUpdateMode.OnValidation)


            Else
                Dim dr As DataRow = dst_customer.Tables("load_sl_customer_master").Rows.Add

                ' Needs the result set to carry a status column. The "new" mark goes no further
                ' here, because update_customer_master sends customer_id itself as "0".
                dr("status") = "new"
                Me.customer_id = "0"
                Me.txt_customer_name.DataBindings.Add("Text", dr.Table, "customer_name_en", True, DataSourceUpdateMode.OnPropertyChanged)
                Me.txt_other_name.DataBindings.Add("Text", dr.Table, "customer_name_ar", True, DataSourceUpdateMode.OnPropertyChanged)

            End If


            Me.txt_block.DataBindings.Clear()
            Me.txt_building.DataBindings.Clear()
            Me.txt_road.DataBindings.Clear()
            Me.txt_flat.DataBindings.Clear()

            Me.txt_fax.DataBindings.Clear()
            Me.txt_email.DataBindings.Clear()
            Me.txt_mobile.DataBindings.Clear()
            Me.txt_other.DataBindings.Clear()
            Me.txt_phone.DataBindings.Clear()
            Me.txt_website.DataBindings.Clear()
            If Me.dst_customer.Tables.Count > 0 Then
                Dim dr As DataRow
                If Me.dst_customer.Tables("address").Rows.Count > 0 Then
                    dr = dst_customer.Tables("address").Rows(0)
                Else
                    dr = dst_customer.Tables("address").Rows.Add
                    dr("status") = "new"
                End If

                ' Binding to the table follows its current row, which is row 0 for a fresh table,
                ' the same row as dr in both branches.
                Me.txt_block.DataBindings.Add("Text", dr.Table, "block", True, DataSourceUpdateMode.OnPropertyChanged)
                Me.txt_building.DataBindings.Add("Text", dr.Table, "building", True, DataSourceUpdateMode.OnPropertyChanged)
                Me.txt_road.DataBindings.Add("Text", dr.Table, "road", True, DataSourceUpdateMode.OnPropertyChanged)
                Me.txt_flat.DataBindings.Add("Text", dr.Table, "flat", True, DataSourceUpdateMode.OnPropertyChanged)

                Me.txt_fax.DataBindings.Add("Text", dr.Table, "fax", True, DataSourceUpdateMode.OnPropertyChanged)
                Me.txt_email.DataBindings.Add("Text", dr.Table, "email", True, DataSourceUpdateMode.OnPropertyChanged)
                Me.txt_mobile.DataBindings.Add("Text", dr.Table, "mobile", True, DataSourceUpdateMode.OnPropertyChanged)
                Me.txt_other.DataBindings.Add("Text", dr.Table, "other", True, DataSourceUpdateMode.OnPropertyChanged)

                Me.txt_phone.DataBindings.Add("Text", dr.Table, "phone", True, DataSourceUpdateMode.OnPropertyChanged)
                Me.txt_website.DataBindings.Add("Text", dr.Table, "website", True, DataSourceUpdateMode.OnPropertyChanged)

                ' As text: the city list read from XML holds its ids as text.
                Me.cmb_city.SelectedValue = dr("city_id").ToString()
                ' Remembered so cmb_city_SelectedValueChanged can tell a user's city change from
                ' the one made while loading.
                old_city_id = IsNull(dr("city_id"), 0)

                ' A blank added row has no address_id, so "0" is the value used for it.
                Me.address_id = mymodule.IsNull(dst_customer.Tables("address").Rows(0)("address_id"), "0")

            End If

            ' Marks the blank added rows as Unchanged along with the loaded ones.
            dst_customer.AcceptChanges()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub


    ''' <summary>
    ''' Answers only while a call exists and is still flagged as incoming. Clearing the flag makes a
    ''' second click do nothing. The screen grows to its full 770 by 620 size, which also keeps
    ''' Timer1 from disposing it.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        Try
            If Not IsNothing(frm_new_main.Call_centre1.phoneCall) AndAlso frm_new_main.Call_centre1.inComingCall = True Then
                Me.BringToFront()
                Me.Size = New Size(770, 620)
                btn_forword.Visible = False
                btn_hold.Visible = True
                frm_new_main.Call_centre1.inComingCall = False
                frm_new_main.Call_centre1.phoneCall.Answer()
                ' Stops the SoundPlayer i.
                i.Stop()

                If Me.txt_mobile.Text = "" Then
                    Me.txt_mobile.Text = lbl_phone.Text
                End If

                update_sys_call_history_master(frm_new_main.Call_centre1.phoneCall.DialInfo.CallerID, customer_id, "Answered", frm_new_main.Call_centre1.phoneCall.DialInfo.SIPCallerID.DisplayName, login_emp_id)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the price list linked to a call queue. lbl_menu stays "Un_known" with no Tag when the
    ''' name is Nothing or either lookup finds no row.
    ''' </summary>
    Sub Set_Price_List(Queue_Name As String)
        Me.lbl_menu.Text = "Un_known"
        Me.lbl_menu.Tag = Nothing
        If Not IsNothing(Queue_Name) Then

            ' Quotes are doubled for the filter expression, so a queue named Bob's becomes
            ' queue_name='Bob''s' instead of breaking the expression.
            Dim drs() As DataRow = group_dst.Tables(1).Select("queue_name='" & Queue_Name.Replace("'", "''") & "'")
            If drs.Length > 0 Then
                Dim drs2() As DataRow = dst_price_list.Tables(0).Select("price_list_master_id=" & drs(0)("price_list_master_id"))
                If drs2.Length > 0 Then
                    Me.lbl_menu.Text = IsNull(drs2(0)("price_list_master_en_name"), "")
                    Me.lbl_menu.Tag = drs(0)("price_list_master_id")
                End If
            End If
        End If


    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles btn_hold.Click
        If Not IsNothing(frm_new_main.Call_centre1.phoneCall) Then

            ' The button text carries the hold state: "Un-Hold" means the call is currently held.
            If btn_hold.Text = "Un-Hold" Then
                btn_hold.Text = "Hold"
                frm_new_main.Call_centre1.phoneCall.Unhold()
                update_sys_call_history_master(frm_new_main.Call_centre1.phoneCall.DialInfo.CallerID, customer_id, "Un-Hold", frm_new_main.Call_centre1.phoneCall.DialInfo.SIPCallerID.DisplayName, login_emp_id)
            Else
                frm_new_main.Call_centre1.phoneCall.Hold()
                btn_hold.Text = "Un-Hold"
                update_sys_call_history_master(frm_new_main.Call_centre1.phoneCall.DialInfo.CallerID, customer_id, "Hold", frm_new_main.Call_centre1.phoneCall.DialInfo.SIPCallerID.DisplayName, login_emp_id)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ends this screen's part in the call and disposes it. A call still flagged as incoming while
    ''' in the InCall state is held rather than hung up. An answered call has the flag cleared by
    ''' Button13, so it takes the HangUp branch. Either way the shared phoneCall is set to Nothing.
    ''' </summary>
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click

        If Not IsNothing(frm_new_main.Call_centre1.phoneCall) Then

            If frm_new_main.Call_centre1.phoneCall.CallState = CallState.InCall AndAlso frm_new_main.Call_centre1.inComingCall = True Then
                ' The history entry is written before the call is acted on, with "Unknown" as the
                ' fallback for missing caller details.
                update_sys_call_history_master(IsNull(frm_new_main.Call_centre1.phoneCall.DialInfo.CallerID, "Unknown"), customer_id, "Hold", IsNull(frm_new_main.Call_centre1.phoneCall.DialInfo.SIPCallerID.DisplayName, "Unknown"), login_emp_id)
                frm_new_main.Call_centre1.phoneCall.Hold()
            Else
                update_sys_call_history_master(IsNull(frm_new_main.Call_centre1.phoneCall.DialInfo.CallerID, "Unknown"), customer_id, "HangUp", IsNull(frm_new_main.Call_centre1.phoneCall.DialInfo.SIPCallerID.DisplayName, "Unknown"), login_emp_id)
                frm_new_main.Call_centre1.phoneCall.HangUp()
            End If
            frm_new_main.Call_centre1.inComingCall = False
            frm_new_main.Call_centre1.phoneCall = Nothing
            i.Stop()
            Me.Dispose()
        Else
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Closes the screen once the call is gone, but only while it is still at its small size (60
    ''' pixels or less); an answered screen, enlarged by Button13, stays open for order entry.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        If IsNothing(frm_new_main.Call_centre1.phoneCall) AndAlso Me.Height <= 60 Then
            If Not IsNothing(i) Then
                i.Stop()
            End If
            Me.Dispose()
        End If
    End Sub

    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Forwards to the extension chosen in the device dialog and disposes the screen only when
    ''' Forward returns True. Cancelling the dialog shows the prompt instead.
    ''' </summary>
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles btn_forword.Click



        Try
            Dim scr As New frm_call_centre_devices

            If scr.ShowDialog() = DialogResult.OK Then
                If scr.DataGridView1.SelectedRows.Count > 0 Then
                    If frm_new_main.Call_centre1.phoneCall.Forward(scr.DataGridView1.SelectedRows(0).Cells("register_name").Value) Then
                        update_sys_call_history_master(frm_new_main.Call_centre1.phoneCall.DialInfo.CallerID, customer_id, "Forward", frm_new_main.Call_centre1.phoneCall.DialInfo.SIPCallerID.DisplayName, login_emp_id)
                        Me.Dispose()
                    End If
                End If
            Else
                MsgBox("Please,select extension")
            End If
        Catch ex As Exception
            MsgBox(ex)
        End Try

    End Sub

    ''' <summary>
    ''' A blind transfer to the chosen extension, logged as for example "Transfer To : 105". Unlike
    ''' forwarding, this screen stays open.
    ''' </summary>
    Private Sub Button18_Click_2(sender As Object, e As EventArgs) Handles Button18.Click
        Try
            Dim scr As New frm_call_centre_devices

            If scr.ShowDialog() = DialogResult.OK Then
                If scr.DataGridView1.SelectedRows.Count > 0 AndAlso Not IsNothing(frm_new_main.Call_centre1.phoneCall) Then
                    Dim cc As String
                    cc = scr.DataGridView1.SelectedRows(0).Cells("register_name").Value.ToString
                    frm_new_main.Call_centre1.phoneCall.BlindTransfer(cc)
                    update_sys_call_history_master(frm_new_main.Call_centre1.phoneCall.DialInfo.CallerID, customer_id, "Transfer To : " & cc, frm_new_main.Call_centre1.phoneCall.DialInfo.SIPCallerID.DisplayName, login_emp_id)
                End If
            Else
                MsgBox("Please,select extension")
            End If
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub

    Private Sub lbl_phone_TextChanged(sender As Object, e As EventArgs) Handles lbl_phone.TextChanged

    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        ' Same flow as the delivery button, but the order mode comes from the pick-up parameter.
        Dim jobordermodeid As Integer = IsNull(get_parameter(BranchParameters.Call_Centre_Screen_Pick_up_Order_Mode_ID, False)(0)("value"), 1)
        If Not Update_call_centre(jobordermodeid) OrElse IsNothing(frm_new_main.Call_centre1.phoneCall) Then Exit Sub
        update_sys_call_history_master(frm_new_main.Call_centre1.phoneCall.DialInfo.CallerID, customer_id, "Start Take Order", frm_new_main.Call_centre1.phoneCall.DialInfo.SIPCallerID.DisplayName, login_emp_id)
    End Sub



    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim scr As New frm_findcustomer
        scr.TextBox1.Text = Me.txt_mobile.Text
        If scr.ShowDialog = DialogResult.OK Then
            ' Loads the customer and address picked in the search dialog, which opens pre-filled
            ' with the number in txt_mobile.
            select_customer(scr.DataGridView1.SelectedRows(0).Cells("customer_id").Value, scr.DataGridView1.SelectedRows(0).Cells("address_id").Value)
        End If
    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        Dim scr As New frm_delivery_customer_history
        scr.find_pos_job_order(Me.customer_id)
        scr.Show()
    End Sub

    Dim old_city_id As Integer
    Private Sub cmb_city_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_city.SelectedValueChanged
        ' Example: the loaded address is in city 3 and the user picks 5, so address_id becomes
        ' "0". `And` evaluates all three tests, with no short-circuit.
        If IsNumeric(cmb_city.SelectedValue) AndAlso cmb_city.SelectedValue <> old_city_id And address_id <> "0" Then
            address_id = "0"
        End If
    End Sub


#Region "Auto Deduct City"
    Dim i As New SoundPlayer()

#End Region

    ''' <summary>
    ''' With the block auto-detect parameter on, every change to the block text runs a city lookup.
    ''' Typing "12" queries "1" and then "12". Any error is ignored.
    ''' </summary>
    Private Sub txt_block_TextChanged(sender As Object, e As EventArgs) Handles txt_block.TextChanged
        Try
            If CBool(IsNull(get_parameter(BranchParameters.Auto_Deduct_Area_With_Block_No, False)(0)("value"), 0)) Then
                get_city(txt_block.Text)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Sets cmb_city to the city of an address with this block number, which in turn runs
    ''' cmb_city_SelectedValueChanged and may reset address_id. No match leaves the city as it was,
    ''' and errors are swallowed.
    ''' </summary>
    Public Function get_city(block As String)
        Try
            Dim conn As SqlConnection
            conn = Get_Connection()
            Dim query1 As String = "select city_id from  sys_address_master where block=@block"
            Dim command1 As New SqlCommand(query1, conn)
            command1.Parameters.AddWithValue("@block", block)
            Dim dstt As New DataTable()
            ' ExecuteReader needs the connection from Get_Connection to be open already. The first
            ' matching row's city is the one used, as text: the city list read from XML holds its
            ' ids as text.
            dstt.Load(command1.ExecuteReader)
            If dstt.Rows.Count > 0 Then
                Me.cmb_city.SelectedValue = dstt.Rows(0)("city_id").ToString()
            End If
            conn.Close()
            conn.Dispose()
            command1.Dispose()

        Catch ex As Exception

        End Try
    End Function

End Class
