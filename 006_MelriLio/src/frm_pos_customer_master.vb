' Edits a point-of-sale customer and one of that customer's addresses. It looks them up by mobile
' number or by id, and saves both inside one database transaction. Typing a mobile number or
' picking a customer reloads the member list and that customer's addresses into cmb_full_address,
' and the combo's selection events fill the address fields and keep address_id in step. A save
' runs update_customer_master, which writes the customer row, its member reference and the
' selected address, then reloads the customer so the combo shows the stored address.
' CustomerScreenType must be set before the form loads, since Load uses it to pick the visible
' buttons and whether the TelleVan duration panel shows.
Imports System.Data.SqlClient

Public Class frm_pos_customer_master
    Private id As Integer
    Private _customer_id As String
    ''' <summary>
    ''' Id of the customer being edited. Clear_form and txt_mobile's TextChanged set it to "0", and
    ''' after a save it holds the id that the save procedure hands back through its InputOutput
    ''' parameter.
    ''' </summary>
    Public Property customer_id As String
        Get
            Return _customer_id
        End Get
        Set(value As String)
            _customer_id = value
        End Set
    End Property
    Private _address_id As String
    ''' <summary>
    ''' Id of the address shown. Once the list is bound, the setter also moves cmb_full_address to
    ''' that value, which raises its selection events and refills the address fields. Code that must
    ''' not trigger that writes _address_id directly, as the SelectedIndexChanged handler does.
    ''' </summary>
    Public Property address_id As String
        Get
            Return _address_id
        End Get
        Set(value As String)
            _address_id = value
            If Not IsNothing(cmb_full_address.DataSource) Then
                cmb_full_address.SelectedValue = value
            End If

        End Set
    End Property

    Public mobile As String

    Public cust_code As String
    ''' <summary>
    ''' Filled by load_cities_master from the branch parameter, falling back to 1 when the parameter
    ''' is null. It is used for addresses with no city and for a new address on Load.
    ''' </summary>
    Private Default_Delivery_City_ID As String
    ''' <summary>
    ''' Set by the delivery and pickup buttons from branch parameters just before saving.
    ''' </summary>
    Public order_mode As Integer

    Public Sub load_members()
        Try
            ' Reads every member, then appends a "None" row with member_ref "0" so a customer can
            ' have no member. AcceptChanges leaves the table with no pending changes, so the extra
            ' row is only a list entry.
            Dim cmd As New SqlCommand("select member_ref, isnull(member_en_name,'') as member_en_name, isnull(member_ar_name,'') as member_ar_name , isnull(credit_limit,0) as credit_limit, isnull(discount_perc,0) as discount_perc, isnull(point_system,0) as point_system ,  isnull(reservation_delay_time,0) as reservation_delay_time, modifiy_date   from sys_member_master;", Connect)
            Dim ds As New DataSet
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(ds, "members")
            Dim dr As DataRow = ds.Tables(0).Rows.Add()
            dr("member_ref") = "0"
            dr("member_en_name") = "None"
            dr("member_ar_name") = "لا يوجد"
            dr("credit_limit") = 0
            dr("discount_perc") = 0
            dr("point_system") = False
            dr("reservation_delay_time") = 0
            ds.AcceptChanges()

            cmb_member.DataSource = ds.Tables(0)
            ' Only the shown text follows the language; ValueMember stays member_ref, so the saved
            ' value is the same in either language.
            If default_language_master_id = language_master.Arabic Then
                cmb_member.DisplayMember = "member_ar_name"
            Else
                cmb_member.DisplayMember = "member_en_name"
            End If
            cmb_member.ValueMember = "member_ref"

            da.Dispose()
            cmd.Dispose()
            ' Starts on the None row. Find_Customer calls this Sub first, so every lookup resets
            ' the member until Address_Selected applies the row's member_ref.
            cmb_member.SelectedValue = "0"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    ''' <summary>
    ''' Saves the form in one transaction: the customer through update_sl_customer_master, its
    ''' member reference by a plain UPDATE, then the selected address through update_addresses, all
    ''' on the same command. Mobile and block must be filled first, and a missing block also opens
    ''' the block keypad when KeyBoardMode is on.
    ''' </summary>
    Private Sub update_customer_master()
        Using connection As SqlConnection = Get_Connection()


            If txt_mobile.Text = "" Then
                MsgBox("can not save information without mobile no ,please enter mobile no!", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                Exit Sub
            End If
            If txt_block.Text = "" Then
                MsgBox("can not save information without block no ,please enter block no!", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                txt_block_Click(txt_block, New EventArgs)
                Exit Sub
            End If
            Dim Transaction As SqlTransaction
            Dim cmd As SqlCommand = connection.CreateCommand
            Transaction = connection.BeginTransaction()
            cmd.Connection = connection
            cmd.Transaction = Transaction
            Try

                cmd.Parameters.Clear()
                cmd.CommandText = "update_sl_customer_master"
                cmd.CommandType = CommandType.StoredProcedure
                ' InputOutput so the procedure can return the id it stored. The value read back
                ' replaces customer_id, which the member UPDATE and the address's objectid then
                ' use.
                cmd.Parameters.Add("@customer_id", SqlDbType.VarChar, 50).Direction = ParameterDirection.InputOutput
                cmd.Parameters("@customer_id").Value = customer_id
                cmd.Parameters.Add("@customer_name_en", txt_customer_name.Text)
                cmd.Parameters.Add("@customer_name_ar", txt_other_name.Text)
                cmd.Parameters.Add("@cr_no", txt_cpr.Text)
                cmd.Parameters.Add("@branch_master_id", branch_master_id)
                cmd.ExecuteNonQuery()
                customer_id = cmd.Parameters("@customer_id").Value
                cmd.Parameters.Clear()
                cmd.CommandType = CommandType.Text
                cmd.CommandText = "update sl_customer_master set member_ref=@member_ref where customer_id=@customer_id;"
                cmd.Parameters.Add("@member_ref", cmb_member.SelectedValue)
                cmd.Parameters.Add("@customer_id", customer_id)
                cmd.ExecuteNonQuery()

                ' Passes the selected list row itself, so update_addresses can write the returned
                ' address id and status back into the bound table. Errors inside update_addresses
                ' are shown there and do not reach the Catch below.
                update_addresses(Transaction, cmd, customer_id, cmb_full_address.SelectedItem)
                Transaction.Commit()
                If Not IsNothing(connection) Then
                    If connection.State = ConnectionState.Open Then
                        connection.Close()
                        ' ClearAllPools empties every pooled connection of the process, not only
                        ' this one.
                        SqlConnection.ClearAllPools()
                    End If
                    connection.Dispose()
                    cmd.Dispose()
                End If
                ' Reloads by id with the address id that update_addresses stored in address_id, so
                ' the list shows the saved address. Setting DialogResult then closes the form when
                ' it was opened with ShowDialog.
                select_customer(customer_id, address_id)
                Me.DialogResult = Windows.Forms.DialogResult.OK

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                Try
                    ' Rolling back undoes the customer and member writes already made on this
                    ' transaction. A rollback error is reported on its own.
                    Transaction.Rollback()
                    Transaction.Dispose()

                Catch ex2 As Exception
                    MsgBox(ex2.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                End Try

            End Try
        End Using
    End Sub

    Public Sub load_cities_master()
        Try
            ' Takes the value column of the parameter's first row, or 1 when that value is null.
            Default_Delivery_City_ID = IsNull(get_parameter(BranchParameters.Default_Delivery_City_ID, False)(0)("value"), 1)
            Dim ds As New DataSet
            ' Cities come from an XML file in temp_dir, not from the database, and the table
            ' inside it must be named load_sys_city_master.
            ds.ReadXml(temp_dir + "\load_sys_city_master.xml")
            cmb_city.DataSource = ds.Tables("load_sys_city_master")
            cmb_city.DisplayMember = "city_en_name"
            cmb_city.ValueMember = "city_id"
            txt_branch.DataBindings.Clear()
            ' txt_branch is bound to the same table as cmb_city, so both share one currency
            ' manager and the box shows the branch of whichever city is selected.
            txt_branch.DataBindings.Add("Text", ds.Tables("load_sys_city_master"), "branch", True, DataSourceUpdateMode.OnPropertyChanged)
            If cmb_city.Items.Count > 0 Then
                cmb_city.SelectedValue = IsNull(Default_Delivery_City_ID, 0)
            End If
            city_loaded = True
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Sub

    Public Sub load_area_master()

    End Sub


    Public Sub delete_addresses(ByVal cmd As SqlCommand)

    End Sub
    ''' <summary>
    ''' Writes the form's address fields through update_sys_address_master, using the caller's
    ''' command, which already carries the transaction. The row's address_id goes in and the id
    ''' returned comes back, so the Add New row (id 0) receives the stored id. The owner sent is
    ''' Me.customer_id, which the caller has just refreshed, not the customer_id argument.
    ''' </summary>
    Public Function update_addresses(ByVal transaction As SqlTransaction, ByVal cmd As SqlCommand, ByVal customer_id As String, ByVal dr As DataRowView) As Boolean
        Try
            cmd.Parameters.Clear()
            cmd.CommandText = "update_sys_address_master"
            cmd.CommandType = CommandType.StoredProcedure

            cmd.Parameters.Add("@address_id", SqlDbType.VarChar, 50).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@address_id").Value = dr("address_id")
            cmd.Parameters.Add("@objectid", Me.customer_id)
            ' The address type is always sent as 1 and the area as 0; cmb_area is not read here.
            cmd.Parameters.Add("@address_type_id", 1)
            cmd.Parameters.Add("@city_id", cmb_city.SelectedValue)
            cmd.Parameters.Add("@area_id", 0)
            cmd.Parameters.Add("@block", IsNull(txt_block.Text, ""))
            cmd.Parameters.Add("@road", IsNull(txt_road.Text, ""))
            cmd.Parameters.Add("@building", IsNull(txt_building.Text, ""))
            cmd.Parameters.Add("@flat", IsNull(txt_flat.Text, ""))
            cmd.Parameters.Add("@fax", IsNull(txt_fax.Text, ""))
            cmd.Parameters.Add("@mobile", IsNull(txt_mobile.Text, ""))
            cmd.Parameters.Add("@phone", IsNull(txt_phone.Text, ""))
            cmd.Parameters.Add("@email", IsNull(txt_email.Text, ""))
            cmd.Parameters.Add("@website", IsNull(txt_website.Text, ""))
            cmd.Parameters.Add("@other", IsNull(txt_other.Text, ""))
            ' The start, end, duration and weekday fields are sent only in TelleVan mode.
            If (CustomerScreenType = Customer_Screen_Type.TelleVan) Then
                If IsDBNull(dr("startdate")) Then
                    ' A row with no start date takes the picker's date, so the bound row matches
                    ' what is sent.
                    dr("startdate") = Format(DateTimePicker1.Value, date_frmt)
                End If
                cmd.Parameters.Add("@startdate", Format(DateTimePicker1.Value, date_frmt))
                cmd.Parameters.Add("@end_date", Format(DateTimePicker2.Value, date_frmt))
                cmd.Parameters.Add("@duration", IsNull(NumericUpDown1.Value, 0))
                cmd.Parameters.Add("@Saturday", IsNull(chk_sat.Checked, 0))
                cmd.Parameters.Add("@Sunday", IsNull(chk_sun.Checked, 0))
                cmd.Parameters.Add("@Monday", IsNull(chk_mon.Checked, 0))
                cmd.Parameters.Add("@Tuesday", IsNull(chk_tue.Checked, 0))
                cmd.Parameters.Add("@Wednesday", IsNull(chk_wed.Checked, 0))
                cmd.Parameters.Add("@Thursday", IsNull(chk_thu.Checked, 0))
                cmd.Parameters.Add("@Friday", IsNull(chk_fri.Checked, 0))
            End If
            cmd.ExecuteNonQuery()

            ' Writing the returned id and the status "old" into the row, then EndEdit, keeps it in
            ' the list as a stored address. Setting Me.address_id then moves the combo onto it.
            dr("address_id") = cmd.Parameters("@address_id").Value
            dr("status") = "old"
            dr.EndEdit()
            Me.address_id = dr("address_id")

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Function
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The country master opens modally, and cmb_city is rebuilt from the XML file once it
        ' closes.
        Dim frm As New frm_sys_country_master
        frm.ShowDialog()
        load_cities_master()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Opens the area master locked to the city selected here; with no city selected the button
        ' does nothing.
        If Not IsNothing(cmb_city.SelectedValue) Then
            Dim frm As New frm_sys_area_master()
            frm.cmb_city.Enabled = False
            frm.load_cities_master()
            frm.cmb_city.SelectedValue = cmb_city.SelectedValue
            frm.load_area_master()
            frm.ShowDialog()
            load_area_master()
        End If
    End Sub

    ''' <summary>
    ''' Reads CustomerScreenType, so that field must be set before the form is shown. Cities are
    ''' loaded only when cmb_city has no data source yet.
    ''' </summary>
    Private Sub frm_pos_customer_master_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            If DesignMode Then Exit Sub
            Select Case CustomerScreenType
                Case Customer_Screen_Type.TelleVan
                    pnl_duration.Visible = True
                    btn_save.Visible = True
                    btn_pickup.Visible = False
                    btn_delivery.Visible = False
                Case Customer_Screen_Type.Delivery_Pickup
                    pnl_duration.Visible = False
                    btn_save.Visible = False
                    btn_pickup.Visible = True
                    btn_delivery.Visible = True
                Case Customer_Screen_Type.Normal
                    pnl_duration.Visible = False
                    btn_save.Visible = True
                    btn_pickup.Visible = False
                    btn_delivery.Visible = False
            End Select
            If IsNothing(cmb_city.DataSource) Then
                load_cities_master()
            End If
            ' A new address (id "0") starts on the branch's default delivery city.
            If address_id = "0" Then
                cmb_city.SelectedValue = Default_Delivery_City_ID
            End If
            ' KeyBoardMode stays True until this line, so keypads open on click until Load reads
            ' the POS parameter. A null parameter gives False.
            KeyBoardMode = IsNull(get_pos_parameter("keyboard_mode"), False)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    ''' <summary>
    ''' Looks up by id: the empty mobile makes Find_Customer use find_customer_by_id.
    ''' </summary>
    Public Sub select_customer(ByVal customer_id As String, ByVal address_id As String)
        Try
            Find_Customer("", address_id, customer_id)


        Catch ex As Exception

            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)

        End Try
    End Sub
    ''' <summary>
    ''' Resets both ids to "0" and empties the fields. Clearing txt_mobile fires its TextChanged,
    ''' which runs a lookup with an empty mobile and an empty id. select_customer(0, 0) then runs
    ''' another lookup, with its integer arguments turned into the string "0".
    ''' </summary>
    Public Sub Clear_form()
        customer_id = "0"
        txt_customer_name.Text = ""
        txt_other_name.Text = ""
        address_id = "0"
        txt_block.Text = ""
        txt_building.Text = ""
        txt_road.Text = ""
        txt_flat.Text = ""
        txt_fax.Text = ""
        txt_email.Text = ""
        txt_mobile.Text = ""
        txt_other.Text = ""
        txt_phone.Text = ""
        txt_road.Text = ""
        txt_website.Text = ""
        select_customer(0, 0)
    End Sub
    ''' <summary>
    ''' Asks check_sl_customer_master about the names. A count above 0 in en_name or ar_name warns,
    ''' focuses that box and returns True. On an exception no value is assigned, so the function
    ''' returns False.
    ''' </summary>
    Public Function check_doublicate_name() As Boolean
        Try
            Dim procedure_name As String = "check_sl_customer_master"
            Dim cmd As New SqlCommand(procedure_name, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@customer_id", customer_id)
            cmd.Parameters.Add("@customer_name_en", txt_customer_name.Text)
            cmd.Parameters.Add("@customer_name_ar", txt_other_name.Text)
            cmd.Parameters.Add("@checktype", "doublicateename")
            Dim da As New SqlDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds, "check_sl_customer_master")
            If ds.Tables(0).Rows.Count > 0 Then
                If ds.Tables(0).Rows(0).Item("en_name") > 0 Then
                    MsgBox("This name " + txt_customer_name.Text + " is already exist.", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    txt_customer_name.Focus()
                    check_doublicate_name = True
                    Exit Function
                End If
                If ds.Tables(0).Rows(0).Item("ar_name") > 0 Then
                    MsgBox("This name  " + txt_other_name.Text + " is already exist.", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    txt_other_name.Focus()
                    check_doublicate_name = True
                    Exit Function
                End If
            End If
            check_doublicate_name = False
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function

    ''' <summary>
    ''' Set by delete_sl_customer_master so btn_delete_Click can tell whether the delete ran, since
    ''' that Sub returns nothing.
    ''' </summary>
    Dim delete_failed As Boolean
    Public Sub delete_sl_customer_master(ByVal customer_id As String)
        delete_failed = False
        Try
            Dim sql As String = "delete sl_customer_master where customer_id=@customer_id;"
            Dim cmd As New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@customer_id", customer_id)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            delete_failed = True
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when the procedure reports a used_counter above 0, and also on any exception,
    ''' so a failed check blocks the delete.
    ''' </summary>
    Public Function check_used() As Boolean
        Try
            Dim procedure_name As String = "check_sl_customer_master"
            Dim cmd As New SqlCommand(procedure_name, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@customer_id", customer_id)
            cmd.Parameters.Add("@customer_name_en", txt_customer_name.Text)
            cmd.Parameters.Add("@customer_name_ar", txt_other_name.Text)
            cmd.Parameters.Add("@checktype", "used")
            Dim da As New SqlDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds, "check_sl_customer_master")
            If ds.Tables(0).Rows.Count > 0 Then
                If ds.Tables(0).Rows(0).Item("used_counter") > 0 Then
                    check_used = True
                    Exit Function

                End If
            End If
            check_used = False
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            check_used = True
        End Try
    End Function
    ''' <summary>
    ''' Delivery button: needs a city, takes the delivery order mode from the branch parameter (1
    ''' when null), then saves.
    ''' </summary>
    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_delivery.Click
        If IsNothing(cmb_city.SelectedValue) Then
            MsgBox("Please ,select city name from list !!", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Exit Sub
        End If

        order_mode = IsNull(get_parameter(BranchParameters.Call_Centre_Screen_Delivery_Order_Mode_ID, False)(0)("value"), 1)

        update_customer_master()

    End Sub

    ''' <summary>
    ''' Same as the delivery button, but with the pickup order mode.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles btn_pickup.Click
        If IsNothing(cmb_city.SelectedValue) Then
            MsgBox("Please ,select city name from list !!", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Exit Sub
        End If
        order_mode = IsNull(get_parameter(BranchParameters.Call_Centre_Screen_Pick_up_Order_Mode_ID, False)(0)("value"), 1)
        update_customer_master()
    End Sub


    Private Sub btn_cancel_Click(sender As Object, e As EventArgs)
    End Sub

    '*******************************************************
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' The search form opens with the mobile already typed here.
        Dim frm_find_customer As New frm_findcustomer
        frm_find_customer.TextBox1.Text = txt_mobile.Text
        If frm_find_customer.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The mobile first: its TextChanged resets the ids and runs its own lookup, and the
            ' lookup below then selects the address picked.
            txt_mobile.Text = frm_find_customer.DataGridView1.SelectedRows(0).Cells("mobile").Value
            Find_Customer(frm_find_customer.DataGridView1.SelectedRows(0).Cells("mobile").Value, frm_find_customer.DataGridView1.SelectedRows(0).Cells("address_id").Value, "")
        End If

    End Sub
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim frm As New frm_delivery_customer_history
        ' Loads the history of the current customer_id, then shows the form without waiting, so
        ' the lines after Show run at once.
        frm.find_pos_job_order(customer_id)
        frm.Show()
        If Not IsNothing(frm.import) Then
            Dim toup As Boolean = frm.import
        End If

    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        Calculate_End_Date(DateTimePicker1.Value)
    End Sub

    ''' <summary>
    ''' Save button. In TelleVan mode a weekday is required first, then a city in every mode, and
    ''' only then does the save run.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles btn_save.Click
        Select Case CustomerScreenType
            Case Customer_Screen_Type.TelleVan
                Dim val As Integer = 0
                ' Counts the checked weekdays. At least one is required in TelleVan mode.
                For Each dayid As CheckBox In pnl_days.Controls
                    If dayid.Checked = False Then

                        dayid.Checked = False
                    Else
                        val = val + 1
                    End If
                Next

                If val = 0 Then
                    MsgBox("Please,select date", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    Exit Sub
                End If

        End Select

        If IsNothing(cmb_city.SelectedValue) Then
            MsgBox("Please ,select city name from list !!", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Exit Sub
        End If


        update_customer_master()
    End Sub

    Private Sub ch_all_CheckedChanged(sender As Object, e As EventArgs) Handles ch_all.CheckedChanged

        ' Every control in pnl_days must be a CheckBox, or this cast throws; the same holds for
        ' the other loops over pnl_days.
        For Each item As CheckBox In pnl_days.Controls
            ' Each change fires that box's CheckedChanged, which recalculates the end date. The
            ' call after the loop covers the case where no box changed.
            item.CheckState = ch_all.CheckState
        Next
        Calculate_End_Date(DateTimePicker1.Value)


    End Sub
    Public Shared Function GetBusinessDays(ByVal startDay As Date, ByVal endDay As Date) As Integer

        Dim now_date As Object = Date.Today
        Dim weekend As Object = New DayOfWeek() {DayOfWeek.Saturday, DayOfWeek.Sunday}
        Dim totalnoo As Object = DateAdd(weekend, 20, now_date)


    End Function

    Public Function addDays_WithoutWeekend(Dateinput As Date, NumofDays As Integer, weeknd As List(Of Day)) As Date
        ' The start date counts as the first day, and the loop stops when one day is left, so the
        ' date returned is the last one stepped to, or the first day after it that is not
        ' excluded. Example: a Monday start, 3 days, nothing excluded. Monday counts (3 to 2),
        ' Tuesday counts (2 to 1), and the loop ends on Wednesday. NumofDays must be at least 1
        ' and at least one weekday must be allowed, or the loop never ends.
        Do Until NumofDays = 1
            ' Maps DayOfWeek, where Sunday is 0, to the WinForms Day enum, where Monday is 0.
            ' Example: Sunday gives (0 + 6) Mod 7 = 6, which is Day.Sunday; Monday gives (1 + 6)
            ' Mod 7 = 0, which is Day.Monday.
            If weeknd.Contains(CType((CInt(Dateinput.DayOfWeek) + 6) Mod 7, Day)) = False Then
                NumofDays = NumofDays - 1
            End If
            Dateinput = Dateinput.AddDays(1)
        Loop
        Do While weeknd.Contains(CType((CInt(Dateinput.DayOfWeek) + 6) Mod 7, Day))
            Dateinput = Dateinput.AddDays(1)
        Loop
        Return Dateinput
    End Function
    Public Function Calculate_End_Date(ByVal StartDate As Date) As Date
        Try

            ' The end date first copies the start date, and keeps it when all seven days are
            ' unchecked.
            DateTimePicker2.Value = DateTimePicker1.Value
            Dim days_not_checked As New List(Of Day)
            For Each dayid As CheckBox In pnl_days.Controls
                If dayid.Checked = False Then
                    ' Each day box's Tag must hold its Day value; the unchecked days are the ones
                    ' skipped.
                    days_not_checked.Add(dayid.Tag)
                End If
            Next
            Dim nw_d As Date = StartDate
            ' With all seven days excluded, addDays_WithoutWeekend would never finish, so the
            ' calculation stops here and the function returns the default Date.
            If days_not_checked.Count = 7 Then


                Exit Function
            End If
            ' The duration becomes NumofDays. Example: a Thursday start, duration 2, only Friday
            ' unchecked. Thursday counts (2 to 1) and the loop ends on Friday. Friday is excluded,
            ' so Saturday is returned.
            nw_d = addDays_WithoutWeekend(StartDate, NumericUpDown1.Value, days_not_checked)
            DateTimePicker2.Value = nw_d
            Return nw_d
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Function
    ''' <summary>
    ''' Normal shows Save only, Delivery_Pickup shows the order buttons, and TelleVan shows Save with
    ''' the duration panel.
    ''' </summary>
    Enum Customer_Screen_Type
        Normal = 0
        Delivery_Pickup = 1
        TelleVan = 2
        ''' <summary>
        ''' An alias with the same value 2, so every check against TelleVan also matches
        ''' Live_Healthy.
        ''' </summary>
        Live_Healthy = TelleVan
    End Enum

    ''' <summary>
    ''' Defaults to Normal. A caller sets it before the form loads.
    ''' </summary>
    Public CustomerScreenType As Customer_Screen_Type = Customer_Screen_Type.Normal

    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged
        Calculate_End_Date(DateTimePicker1.Value)
    End Sub

    ''' <summary>
    ''' Each of the seven day boxes recalculates the end date when ticked or cleared.
    ''' </summary>
    Private Sub chk_fri_CheckedChanged(sender As Object, e As EventArgs) Handles chk_fri.CheckedChanged
        Calculate_End_Date(DateTimePicker1.Value)

    End Sub

    Private Sub chk_wed_CheckedChanged(sender As Object, e As EventArgs) Handles chk_wed.CheckedChanged
        Calculate_End_Date(DateTimePicker1.Value)

    End Sub

    Private Sub chk_tue_CheckedChanged(sender As Object, e As EventArgs) Handles chk_tue.CheckedChanged
        Calculate_End_Date(DateTimePicker1.Value)

    End Sub

    Private Sub chk_mon_CheckedChanged(sender As Object, e As EventArgs) Handles chk_mon.CheckedChanged
        Calculate_End_Date(DateTimePicker1.Value)

    End Sub

    Private Sub chk_sun_CheckedChanged(sender As Object, e As EventArgs) Handles chk_sun.CheckedChanged
        Calculate_End_Date(DateTimePicker1.Value)

    End Sub

    Private Sub chk_sat_CheckedChanged(sender As Object, e As EventArgs) Handles chk_sat.CheckedChanged
        Calculate_End_Date(DateTimePicker1.Value)

    End Sub

    Private Sub chk_thu_CheckedChanged(sender As Object, e As EventArgs) Handles chk_thu.CheckedChanged
        Calculate_End_Date(DateTimePicker1.Value)

    End Sub

    Private Sub Button3_Click_1(sender As Object, e As EventArgs) Handles btn_find_cust.Click

        Dim frm_find As New pop_find
        ' Searches sl_customer_master, showing the two names and the id under the given captions.
        frm_find.Find("select customer_id,customer_name_en,customer_name_ar", "sl_customer_master", "", "", 0, {"customer_name_en:Customer Name", "customer_name_ar:Other Name", "customer_id:ID"})
        If frm_find.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Clearing first resets the fields and ids. The chosen id is then loaded with address
            ' 0, the id of the Add New row.
            Clear_form()
            customer_id = frm_find.DataGridRow.Cells("customer_id").Value
            select_customer(frm_find.DataGridRow.Cells("customer_id").Value, 0)
        End If
    End Sub

    Private Sub btn_clear_Click(sender As Object, e As EventArgs) Handles btn_clear_cust.Click
        Clear_form()
        ' Clear_form already ends with select_customer(0, 0), so the same lookup runs twice.
        select_customer(0, 0)
    End Sub


    Private Sub btn_exit_Click(sender As Object, e As EventArgs) Handles btn_exit.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btn_desktop_Click(sender As Object, e As EventArgs) Handles btn_desktop.Click
        Display_Desktop()

    End Sub

    Private Sub btn_keyboard_Click(sender As Object, e As EventArgs) Handles btn_keyboard.Click
        Keyboard_Show()

    End Sub

    Private Sub btn_delete_Click(sender As Object, e As EventArgs) Handles btn_delete_cust.Click
        ' Only a loaded customer (id other than "0") can be deleted. MsgBoxResult.Yes and
        ' DialogResult.Yes share the value 6, so the comparison holds.
        If customer_id <> "0" Then
            If MsgBox("are you sure you want to delete selected customer?", MsgBoxStyle.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                ' The usage check comes before the delete. A failed delete leaves the form as it
                ' was.
                If check_used() Then
                    MsgBox("This customer is already used you can not delete it!", MsgBoxStyle.OkOnly, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                delete_sl_customer_master(customer_id)
                If delete_failed Then Exit Sub

                Clear_form()
                MsgBox("successfully deleted", MsgBoxStyle.OkOnly, MessageBoxIcon.None)

            End If
        End If
    End Sub

    ''' <summary>
    ''' With KeyBoardMode on, a click opens the frm_qty keypad filled with the box's text and writes
    ''' the result back on OK. Writing txt_mobile this way fires its TextChanged and so a lookup.
    ''' sender is late bound, so any control with Text works. The flat, road, building and block
    ''' handlers follow the same pattern.
    ''' </summary>
    Private Sub txt_mobile_Click(sender As Object, e As EventArgs) Handles txt_mobile.Click
        If KeyBoardMode Then

            Dim frm As New frm_qty
            frm.Text = "Numeric Unit"
            frm.Label1.Text = "Enter Mobile No.:"
            frm.TextBox1.Text = sender.Text
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                sender.Text = frm.TextBox1.Text
            End If
        End If
    End Sub

    Private Sub txt_flat_Click(sender As Object, e As EventArgs) Handles txt_flat.Click
        If KeyBoardMode Then

            Dim frm As New frm_qty
            frm.Text = "Numeric Unit"
            frm.Label1.Text = "Enter Flat No.:"
            frm.TextBox1.Text = sender.Text
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                sender.Text = frm.TextBox1.Text
            End If
        End If
    End Sub

    Private Sub txt_road_Click(sender As Object, e As EventArgs) Handles txt_road.Click
        If KeyBoardMode Then

            Dim frm As New frm_qty
            frm.Text = "Numeric Unit"
            frm.Label1.Text = "Enter Road No.:"
            frm.TextBox1.Text = sender.Text
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                sender.Text = frm.TextBox1.Text
            End If
        End If
    End Sub

    Private Sub txt_building_Click(sender As Object, e As EventArgs) Handles txt_building.Click
        If KeyBoardMode Then

            Dim frm As New frm_qty
            frm.Text = "Numeric Unit"
            frm.Label1.Text = "Enter Building No.:"
            frm.TextBox1.Text = sender.Text
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                sender.Text = frm.TextBox1.Text
            End If
        End If
    End Sub

    Private Sub txt_block_Click(sender As Object, e As EventArgs) Handles txt_block.Click
        If KeyBoardMode Then

            Dim frm As New frm_qty
            frm.Text = "Numeric Unit"
            frm.Label1.Text = "Enter Block No.:"
            frm.TextBox1.Text = sender.Text
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                sender.Text = frm.TextBox1.Text
            End If
        End If
    End Sub
    Dim city_loaded As Boolean = False
    Dim old_city_id As String
    Private Sub txt_block_TextChanged(sender As Object, e As EventArgs) Handles txt_block.TextChanged
        Try
            ' The parameter is read again on every change of the block. When it is on, the city is
            ' taken from stored addresses with the same block.
            If CBool(IsNull(get_parameter(BranchParameters.Auto_Deduct_Area_With_Block_No, False)(0)("value"), 0)) Then

                get_city(txt_block.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    Public Function get_city(block As String)
        Try
            Dim sql As String = "select city_id from  sys_address_master where block=@block"
            Dim cmd As SqlCommand = New SqlCommand(sql, Connect)
            cmd.Parameters.AddWithValue("@block", block)
            Dim dtb As DataTable = New DataTable()
            dtb.Load(cmd.ExecuteReader())
            If dtb.Rows.Count > 0 Then
                ' Uses the city of the first stored address with this block. With no match the
                ' city is left as it was, and any error is ignored.
                cmb_city.SelectedValue = dtb.Rows(0).Item("city_id")
            End If
            cmd.Dispose()
            dtb.Dispose()

        Catch ex As Exception
        End Try
    End Function

    Private Sub frm_pos_customer_master_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' Without the on-screen keypad, Enter in a text box moves to the next control like
            ' Tab.
            If KeyBoardMode = False Then
                If TypeOf ActiveControl Is TextBox Then
                    Select Case e.KeyCode
                        Case Keys.Enter
                            SendKeys.Send("{TAB}")
                            e.Handled = True
                    End Select
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' True until Load replaces it with the POS parameter.
    ''' </summary>
    Public Property KeyBoardMode As Boolean = True
    ''' <summary>
    ''' Loads one customer's addresses into cmb_full_address: by mobile through
    ''' find_customer_by_mobile when mobile_no is not empty, otherwise by id through
    ''' find_customer_by_id. It reloads the members first, appends an Add New row, takes customer_id
    ''' from the first row and, when address_id is not Nothing, selects that address, which fills
    ''' the fields through the combo's events.
    ''' </summary>
    Public Sub Find_Customer(ByVal mobile_no As String, ByVal address_id As String, ByVal customer_id As String)
        Try
            load_members()

            Dim connection As SqlConnection = Connect
            ' The Using block disposes the connection that Connect returned once the lookup ends.
            Using connection

                Dim procedure_name As String
                If mobile_no <> "" Then
                    procedure_name = "find_customer_by_mobile"
                Else
                    procedure_name = "find_customer_by_id"
                End If
                Using cmd As New SqlCommand(procedure_name, connection)
                    cmd.CommandType = CommandType.StoredProcedure
                    cmd.Parameters.Add("@mobile_no", mobile_no)
                    cmd.Parameters.Add("@customer_id", IsNull(customer_id, ""))
                    Dim dt As New DataTable
                    dt.Load(cmd.ExecuteReader)
                    ' Columns loaded from a reader can come back read-only or non-null from the
                    ' result schema. Relaxing them lets the Add New row be added and lets
                    ' update_addresses write address_id and status back later.
                    dt.Columns("full_address").AllowDBNull = True
                    dt.Columns("id").AllowDBNull = True
                    dt.Columns("address_id").AllowDBNull = True
                    dt.Columns("full_address").ReadOnly = False
                    dt.Columns("id").ReadOnly = False
                    dt.Columns("address_id").ReadOnly = False

                    ' Add empty row at the end of the combo box, enabling user to add new address while keeping the last selected address 
                    dt.Columns("status").AllowDBNull = True
                    dt.Columns("status").ReadOnly = False
                    Dim new_row As DataRow = dt.Rows.Add()
                    new_row("id") = 0
                    new_row("address_id") = 0
                    new_row("full_address") = "Add New أضافة عنوان جديد"
                    new_row("status") = "new"

                    cmb_full_address.DataSource = dt
                    cmb_full_address.ValueMember = "address_id"
                    cmb_full_address.DisplayMember = "full_address"
                    ' The Add New row makes this always true. When nothing matched, row 0 is that
                    ' row, its objectid is null and customer_id becomes 0, so a save sends
                    ' customer_id 0.
                    If dt.Rows.Count > 0 Then
                        Me.customer_id = IsNull(dt.Rows(0)("objectid"), 0)
                    End If

                    ' txt_mobile's lookup passes Nothing, so the list keeps the selection that
                    ' binding gave it.
                    If Not IsNothing(address_id) Then
                        cmb_full_address.SelectedValue = address_id
                    End If

                End Using
            End Using


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try

    End Sub
    ''' <summary>
    ''' Every edit of the mobile resets both ids and runs a new lookup, so a number with no match
    ''' leaves the form on the Add New row.
    ''' </summary>
    Private Sub txt_mobile_TextChanged(sender As Object, e As EventArgs) Handles txt_mobile.TextChanged
        customer_id = "0"
        address_id = "0"
        Find_Customer(txt_mobile.Text, Nothing, "")
    End Sub

    ''' <summary>
    ''' Copies the selected address row into the fields. The mobile is filled only when empty, so a
    ''' lookup started by typing does not rewrite txt_mobile and start another lookup.
    ''' </summary>
    Public Sub Address_Selected(ByVal dr As DataRowView)
        If txt_mobile.Text = "" Then
            txt_mobile.Text = IsNull(dr("mobile"), "")
        End If
        txt_customer_name.Text = IsNull(dr("customer_name_en"), "")
        cmb_member.SelectedValue = IsNull(dr("member_ref"), "0")
        ' txt_block is set before the city, so if its TextChanged takes a city from the block, the
        ' row's own city written next replaces it.
        txt_block.Text = IsNull(dr("block"), "")
        txt_building.Text = IsNull(dr("building"), "")
        txt_road.Text = IsNull(dr("road"), "")
        txt_flat.Text = IsNull(dr("flat"), "")
        txt_fax.Text = IsNull(dr("fax"), "")
        txt_email.Text = IsNull(dr("email"), "")
        txt_other.Text = IsNull(dr("other"), "")
        txt_phone.Text = IsNull(dr("phone"), "")
        txt_website.Text = IsNull(dr("website"), "")
        ' A row with no city, such as the Add New row, falls back to the default delivery city.
        cmb_city.SelectedValue = IsNull(dr("city_id"), Default_Delivery_City_ID)
        old_city_id = IsNull(dr("city_id"), Default_Delivery_City_ID)
        cmb_area.SelectedValue = IsNull(dr("area_id"), "0")
        ' Only a new address (id "0") re-enables the city list.
        If IsNull(dr("address_id"), "0") = "0" Then
            cmb_city.Enabled = True
        End If
    End Sub

    ' Setting ValueMember raises SelectedValueChanged on .NET but only ValueMemberChanged on Mono,
    ' hence both. Find_Customer needs the second: for a customer looked up by id, the first (as
    ' DataSource is set) stops once txt_mobile is written, whose lookup sets address_id on the list
    ' before it has its ValueMember; that throws, and the list swallows it.
    Private Sub cmb_full_address_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_full_address.SelectedValueChanged, cmb_full_address.ValueMemberChanged
        Dim dr As DataRowView

        ' SelectedItem is the DataRowView bound to the chosen row, including the Add New row.
        dr = cmb_full_address.SelectedItem
        Address_Selected(dr)

    End Sub

    Private Sub cmb_full_address_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_full_address.SelectedIndexChanged, cmb_full_address.ValueMemberChanged
        ' When DataSource is set before ValueMember, SelectedValue returns the whole DataRowView.
        ' That case is skipped so the field only ever holds an address id. Hence ValueMemberChanged
        ' too: else, when Find_Customer's address is the first row, the field keeps the 0 that
        ' txt_mobile's lookup set, and Load puts the address on the default city.
        If Not TypeOf cmb_full_address.SelectedValue Is DataRowView Then
            If cmb_full_address.SelectedValue IsNot Nothing Then
                ' Writes the backing field, not the property, so the combo is not set again from
                ' inside its own event.
                _address_id = cmb_full_address.SelectedValue
            End If

        End If
    End Sub
End Class
