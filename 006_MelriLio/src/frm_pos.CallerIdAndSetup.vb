' Handles caller ID on the POS screen and loads the form's setup. Device messages reach DefWndProc
' and go to Mycaller1. Its GetNo and Status events then run Caller_ID on the UI thread, which
' looks the number up through find_customer and shows the NewCall panel. Accepting that panel
' writes the customer into row 0 of the "order" table in dst_job_order. frm_pos_Load reads branch
' and POS parameters, VAT settings, promotions and modifier groups, starts the caller device and
' then clears the bill. update_job_total rebuilds the order totals from the "tran" rows, with
' get_service_charge choosing between the delivery-level and mode-level charge.
Imports System.Xml.Serialization
Imports System.IO
Imports System.Data.SqlClient
Imports System.Management
Imports VoIPSDK
Imports Ozeki.VoIP
Imports System.Runtime.InteropServices
Imports Ozeki.Media
Imports MelriLio.frm_new_main

Partial Public Class frm_pos
    Inherits myform

    Private _Allow_Collect As Boolean

    ''' <summary>
    ''' Auto-logout interval in milliseconds, set in frm_pos_Load from a seconds parameter times
    ''' 1000; 0 means Timer1 stays disabled.
    ''' </summary>
    Private _splash_time As Integer
    Private _KeyBoardMode As Boolean

    ''' <summary>
    ''' Attaches the caller's customer and address to the current order, creating the order row if
    ''' none exists, then asks for a job order mode. An order that already has item lines blocks the
    ''' call.
    ''' </summary>
    Private Sub NewCall_Accept(ByVal e As String) Handles NewCall.Accept

        ' An existing order with no "tran" lines yet is reused rather than blocked.
        If dst_job_order.Tables("order").Rows.Count <> 0 Then
            If dst_job_order.Tables("tran").Rows.Count > 0 Then
                MsgBox("Can not continue , please close current bill to continue !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                Exit Sub
            End If
        Else
            ' The new row becomes row 0, the only order row that every other member reads.
            dst_job_order.Tables("order").Rows.Add()
            dst_job_order.Tables("order").Rows(0).Item("pos_shift_id") = pos_shift_id
            dst_job_order.Tables("order").Rows(0).Item("branch_master_id") = branch_master_id
            dst_job_order.Tables("order").Rows(0).Item("company_master_id") = company_master_id
            dst_job_order.Tables("order").Rows(0).Item("emp_id") = login_emp_id


        End If
        ' IsNull turns a DBNull customer_id into "", so an order without a customer never triggers
        ' the prompt.
        If (IsNull(dst_job_order.Tables("order").Rows(0).Item("customer_id"), "") <> "" AndAlso dst_job_order.Tables("order").Rows(0).Item("customer_id") <> NewCall.Customer_ID) Then
            If MsgBox("caller id is not same current order client id ,are you want to continue?", MsgBoxStyle.YesNo, MessageBoxIcon.None) <> DialogResult.Yes Then Exit Sub
        End If
        dst_job_order.Tables("order").Rows(0).Item("customer_id") = NewCall.Customer_ID
        dst_job_order.Tables("order").Rows(0).Item("address_id") = NewCall.address_id
        CallerMobile = e
        ' The panel is hidden and cleared only when the mode dialog returns OK. On cancel,
        ' CallerMobile keeps the number and the panel stays up for another try.
        If Select_job_order_mode(1) = System.Windows.Forms.DialogResult.OK Then
            NewCall.Visible = False
            NewCall.Customer_ID = Nothing
            CallerMobile = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Dismisses the panel without touching the order.
    ''' </summary>
    Private Sub NewCall_Favorit(ByVal e As String) Handles NewCall.Favorit
        NewCall.Visible = False
    End Sub
#If False Then ' repeat of frm_pos.vb WM_USBLINEMSG
    Public Const WM_USBLINEMSG As Integer = &H4B4
#End If
    ''' <summary>
    ''' Device messages with id WM_USBLINEMSG are passed to Mycaller1.OnDeviceMsg and are not handed
    ''' to the base class; every other message gets default handling. frm_pos_Load passes this
    ''' form's handle to Mycaller1.Init, which is how these messages arrive here.
    ''' </summary>
    Protected Overrides Sub DefWndProc(ByRef m As System.Windows.Forms.Message)

        Select Case m.Msg
            Case WM_USBLINEMSG
                Mycaller1.OnDeviceMsg(m.WParam, m.LParam)
                Exit Select
            Case Else
                MyBase.DefWndProc(m)
        End Select

    End Sub

    ''' <summary>
    ''' Invoke runs Caller_ID synchronously on the form's UI thread, since it changes controls; this
    ''' needs the form's handle to exist.
    ''' </summary>
    Private Sub Mycaller1_GetNo(ByVal e As String) Handles Mycaller1.GetNo

        Me.Invoke(Sub()
                      Caller_ID(e)
                  End Sub)


    End Sub

    ''' <summary>
    ''' Select Case True runs the first case whose expression is True, so True shows the "on" image
    ''' and anything else shows the "off" image.
    ''' </summary>
    Private Sub Mycaller1_Connected(ByVal e As Boolean) Handles Mycaller1.Connected
        Select Case True
            Case e = True
                Me.lbl_caller_id_status.Image = My.Resources.calleridon_32
            Case Else
                Me.lbl_caller_id_status.Image = My.Resources.calleridoff_32
        End Select

    End Sub


    ''' <summary>
    ''' A status text containing "Ring" is passed whole to the GetNo handler, so Caller_ID receives
    ''' that text as the number and drops it if it is under 8 characters.
    ''' </summary>
    Private Sub Mycaller1_Status(ByVal e As String) Handles Mycaller1.Status
        If e.Contains("Ring") Then
            Mycaller1_GetNo(e)
        End If
    End Sub

    ''' <summary>
    ''' Returned by find_customer; an ID of "0" means no customer matched the phone.
    ''' </summary>
    Structure Customer_Info

        Dim Name As String
        Dim ID As String
        Dim address_id As String


    End Structure



    ''' <summary>
    ''' DoEvents lets pending UI messages run before the blocking query. A private connection from
    ''' Get_Connection is closed and disposed in Finally whatever happens. With no matching row, the
    ''' result is ID "0", Name "" and address_id "0". If the query throws, the fields keep their
    ''' default Nothing.
    ''' </summary>
    Public Function find_customer(ByVal mobilephone As String) As Customer_Info

        System.Windows.Forms.Application.DoEvents()

        Dim cn As SqlClient.SqlConnection = Get_Connection()

        Dim ret As Customer_Info

        Try
            ''get customer ID from DB
            Dim cmd As SqlClient.SqlCommand


            Dim str As String

            str = "find_called_customer"

            cmd = New SqlClient.SqlCommand(str, cn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@phone", mobilephone)

            Dim dt As New DataTable
            ' Only the first returned row is used when several customers share the phone.
            dt.Load(cmd.ExecuteReader)
            If dt.Rows.Count > 0 Then
                ret.ID = IsNull(dt.Rows(0).Item("customer_id"), "0")
                ret.Name = IsNull(dt.Rows(0).Item("customer_name_en"), "")
                ' A matched customer with a null address gets "" here, while the no-match case
                ' below uses "0".
                ret.address_id = IsNull(dt.Rows(0).Item("address_id"), "")
            Else
                ret.ID = "0"
                ret.Name = ""
                ret.address_id = "0"
            End If
            cmd.Dispose()
            dt.Dispose()
        Catch ex As Exception
            GetExceptionInfo(ex)
        Finally
            cn.Close()
            cn.Dispose()
        End Try

        Return ret

    End Function


    ''' <summary>
    ''' Numbers shorter than 8 characters are ignored, e.g. "1234567" exits at once. Otherwise the
    ''' NewCall panel is filled from find_customer and placed in the header.
    ''' </summary>
    Public Sub Caller_ID(ByVal e As String)

        If Len(e) < 8 Then
            Exit Sub
        End If
        NewCall.Visible = True
        NewCall.BackColor = Color.FromName("Control")
        Dim cust_info As Customer_Info = find_customer(e)
        NewCall.lbl_name.Text = cust_info.Name
        NewCall.Customer_ID = cust_info.ID
        NewCall.address_id = cust_info.address_id
        ' NewCall is moved into pnl_header only once. It sits 10 px right of btn_job_order_mode at
        ' the same top, so later calls just refresh its text and z-order.
        If NewCall.Parent IsNot pnl_header Then
            With NewCall
                .Left = btn_job_order_mode.Location.X + btn_job_order_mode.Width + 10
                .Top = btn_job_order_mode.Top
                .Height = 50
            End With
            pnl_header.Controls.Add(NewCall)

        End If
        NewCall.BringToFront()
        NewCall.lbl_no.Text = e

    End Sub

    Public Property Allow_Collect() As Boolean
        Get
            Return _Allow_Collect
        End Get
        Set(ByVal value As Boolean)
            _Allow_Collect = value
        End Set
    End Property

    ''' <summary>
    ''' Sends three SELECTs in one batch, each limited to promotions whose from_date to to_date
    ''' range includes Sales_Date (BETWEEN is inclusive). Fill names the result tables "promo",
    ''' "promo1" and "promo2" in batch order. Fill adds to dst_promotions without clearing it first.
    ''' </summary>
    Public Sub Load_Promotions()
        Try
            Dim sql As String = "select * from pos_promotion_header where convert(datetime,@sales_date) between from_date and to_date;"
            sql &= "select item_master_id,doc_ref from pos_promotion_items where doc_ref in (select doc_ref from pos_promotion_header where convert(datetime,@sales_date) between from_date and to_date);"
            sql &= "select * from pos_promotions_order_mode where doc_ref in (select doc_ref from pos_promotion_header where convert(datetime,@sales_date) between from_date and to_date);"
            Dim cmd As New SqlCommand(sql, Connect)
            cmd.Parameters.AddWithValue("@sales_date", If(Sales_Date, ""))
            Dim dap As New SqlDataAdapter(cmd)
            dap.Fill(dst_promotions, "promo")
            dap.Dispose()
            cmd.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try

    End Sub
    ''' <summary>
    ''' Builds a fresh dst_modifiers_group holding one table, "pos_modifier_groups". Each modifier
    ''' header is joined to its group's auto_popup flag; the inner join leaves out headers whose
    ''' group id has no match.
    ''' </summary>
    Public Sub Load_Modifires_Grops()
        Try
            Dim sql As String = "SELECT     pos_modifier_header.pos_modifier_id, pos_modifier_header.pos_modifier_name, pos_modifier_header.pos_modifier_alt_name, pos_modifier_header.pos_modifier_descr, " & _
                                "                       pos_modifier_header.modifire_group_id, pos_modifier_groups.auto_popup " & _
                                "FROM         pos_modifier_header INNER JOIN " & _
                                "                      pos_modifier_groups ON pos_modifier_header.modifire_group_id = pos_modifier_groups.modifire_group_id  "


            dst_modifiers_group = New DataSet
            Dim cmd As New SqlCommand(sql, Connect)
            Dim dap As New SqlDataAdapter(cmd)
            dap.Fill(dst_modifiers_group, "pos_modifier_groups")
            cmd.Dispose()
            dap.Dispose()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the sales date, drawer id and user name into the form's title bar.
    ''' </summary>
    Public Sub Set_Shift_Information()
        Me.Text = "System Date :" & Sales_Date & "     Drawer ID: " & open_drawer_master_id & "     User Name :" & UserName
    End Sub

    ''' <summary>
    ''' Each read clears every SQL connection pool, returns Nothing in the designer and replaces cn2
    ''' through Get_Connection when it is not open. Fill leaves an already open connection open, so
    ''' cn2 stays open between uses.
    ''' </summary>
    Public Property Connect() As SqlClient.SqlConnection
        Get
            SqlClient.SqlConnection.ClearAllPools()
            If Me.DesignMode = True Then Return Nothing
            If cn2.State <> ConnectionState.Open Then
                cn2 = Get_Connection()
            End If
            Return cn2
        End Get
        Set(ByVal value As SqlClient.SqlConnection)
            cn2 = value
        End Set
    End Property

    Public Property Selected_price_list() As Integer
        Get
            Return pr
        End Get
        Set(ByVal value As Integer)
            pr = value
        End Set
    End Property


    Public Property items_dst() As DataSet
        Get
            Return _items_dst
        End Get
        Set(ByVal value As DataSet)
            _items_dst = value
        End Set
    End Property

    Public Property branch_menu_type() As Integer
        Get
            Return _branch_menu_type
        End Get
        Set(ByVal value As Integer)
            _branch_menu_type = value
        End Set
    End Property
    Public Property open_drawer_master_id() As Integer

        Get
            Return DrawerID
        End Get
        Set(ByVal value As Integer)
            DrawerID = value
        End Set
    End Property


    ''' <summary>
    ''' A value of 0 is ignored, so the mode can't be set to 0. The setter copies the mode list,
    ''' finds the row for the new id and labels btn_job_order_mode in the default language. It then
    ''' reloads the POS groups even when no row matched.
    ''' </summary>
    Public Property job_order_mode_id() As Integer
        Get
            Return jobordermodeid
        End Get
        Set(ByVal value As Integer)
            If value = 0 Then Exit Property
            jobordermodeid = value

            job_order_mode_list = New DataSet
            job_order_mode_list = dst_job_order_mode_list.Copy

            Dim job_order_mode_rows() As DataRow

            job_order_mode_rows = job_order_mode_list.Tables(0).Select("job_order_mode_id=" & jobordermodeid)
            If job_order_mode_rows.Length > 0 Then
                If default_language_master_id = language_master.Arabic Then
                    btn_job_order_mode.Text = IsNull(job_order_mode_rows(0)("job_order_mode_ar_name"), "")
                Else
                    btn_job_order_mode.Text = IsNull(job_order_mode_rows(0)("job_order_mode_en_name"), "")
                End If

            End If
            load_pos_groups()
        End Set
    End Property
    ''' <summary>
    ''' Reads job_order_id from order row 0, with DBNull read as 0.
    ''' </summary>
    Public ReadOnly Property job_order_id() As Integer
        Get
            If IsNothing(dst_job_order.Tables("order")) = False Then
                Return IsNull(dst_job_order.Tables("order").Rows(0).Item("job_order_id"), 0)
            End If
        End Get

    End Property

    ''' <summary>
    ''' Service charge from the delivery row takes priority: if either its amount or its percentage
    ''' is above 0, GoTo 1 skips the job order mode lookup. A fixed amount wins over a percentage.
    ''' E.g. amount 0, percentage 10, total_bill 250 gives 25 in currency_format. With both 0, the
    ''' current btn_service_charge text is returned as a Double.
    ''' </summary>
    Public Function get_service_charge(ByVal total_bill As Decimal) As Double
        Try
            Dim sr_charg As Double
            Dim sr_perc As Double

            If dst_job_order.Tables("delivery").Rows.Count > 0 Then
                sr_charg = IsNull(dst_job_order.Tables("delivery").Rows(0).Item("srv_amount"), 0)
                sr_perc = IsNull(dst_job_order.Tables("delivery").Rows(0).Item("srv_percentage"), 0)
                If sr_charg > 0 Or sr_perc > 0 Then
                    GoTo 1
                End If
            End If
            Dim job_order_mode_rows() As DataRow

            job_order_mode_rows = dst_job_order_mode_list.Tables(0).Select("job_order_mode_id=" & job_order_mode_id)
            If job_order_mode_rows.Length > 0 Then
                sr_charg = IsNull(job_order_mode_rows(0)("srv_amount"), 0)
                sr_perc = IsNull(job_order_mode_rows(0)("srv_percentage"), 0)
            End If
1:
            If sr_charg > 0 Then
                Return sr_charg
            ElseIf sr_perc > 0 Then
                Return Format(sr_perc * total_bill / 100, currency_format)
            Else
                Return btn_service_charge.Text
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Function

    ''' <summary>
    ''' Recomputes the bill from the "tran" lines. sub_total is the sum of net_price, VAT is the sum
    ''' of vat_amt, total is sub_total plus service charge, and the discount is the sum of
    ''' line_discount. E.g. lines with net_price 40 and 60 and a 10% service charge give sub_total
    ''' 100, service 10 and total 110.
    ''' </summary>
    Public Sub update_job_total()
        Try

            Dim sub_total As Decimal = 0.0
            Dim bill_discount As Double
            Dim Service_Charge As Double
            Dim total As Double
            Dim VAT_Amt As Double


            If dst_job_order.Tables.Count > 0 Then
                If dst_job_order.Tables("order").Rows.Count > 0 Then
                    If dst_job_order.Tables("delivery").Rows.Count > 0 Then
                        bill_discount = IsNull(dst_job_order.Tables("delivery").Rows(0).Item("discount_perc"), 0)
                    End If
                    If dst_job_order.Tables("tran").Rows.Count > 0 Then
                        ' Compute returns an Object that is converted into the Decimal.
                        sub_total = dst_job_order.Tables("tran").Compute("sum(net_price)", "")
                    Else
                        sub_total = 0.0
                    End If

                    dst_job_order.Tables("order").Rows(0).Item("job_order_tran_amt") = sub_total
                Else
                    sub_total = 0.0
                End If
                If dst_job_order.Tables("tran").Rows.Count > 0 Then
                    VAT_Amt = Convert.ToDouble(dst_job_order.Tables("tran").Compute("sum(vat_amt)", ""))
                    dst_job_order.Tables("order").Rows(0).Item("vat_amt") = VAT_Amt

                End If
                Service_Charge = get_service_charge(sub_total)

                update_grid_font(dg_order_details)
                If dst_job_order.Tables("tran").Rows.Count <= 0 Then
                    ' With no lines the discount button shows 0.
                    btn_discount.Text = 0
                End If

                ' Format returns a string rounded to currency_format, which is converted back to
                ' Double here, so total carries the rounding shown on screen.
                total = Format(sub_total + Service_Charge, currency_format)
                Dim Discount_Amt As Double = 0
                If dst_job_order.Tables("tran").Rows.Count > 0 Then
                    ' The discount stored and shown is the sum of the lines' discounts.
                    Discount_Amt = IsNull(dst_job_order.Tables("tran").Compute("sum(line_discount)", ""), 0)
                End If
                If dst_job_order.Tables("order").Rows.Count > 0 Then
                    dst_job_order.Tables("order").Rows(0).Item("job_order_amt") = total
                    dst_job_order.Tables("order").Rows(0).Item("job_order_service_charge") = Service_Charge
                    dst_job_order.Tables("order").Rows(0).Item("job_order_discount") = Discount_Amt


                End If
                ' Marks every row in dst_job_order as unchanged, so any later RowState check no
                ' longer sees rows added or edited before this call.
                dst_job_order.AcceptChanges()

                txt_total_bill.Text = Format(total, currency_format)

                btn_discount.Text = Format(Discount_Amt, currency_format)
                btn_service_charge.Text = Format(Service_Charge, currency_format)
                btn_vat.Text = Format(VAT_Amt, currency_format)

            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' MinimumHeight applies through the row template, so it affects rows created after this call.
    ''' </summary>
    Public Sub update_grid_font(ByVal dg As DataGridView)

        dg.RowTemplate.MinimumHeight = 35
        dg.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Errors while closing are swallowed so the form still closes. The caller device is freed only
    ''' when caller ID was enabled.
    ''' </summary>
    Private Sub frm_pos_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Timer1.Dispose()

            frmpos = Nothing
            If Connect_Caller_ID = True Then
                mycaller.AD101_FreeDevice()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Property splash_time() As Integer
        Get
            Return _splash_time
        End Get
        Set(ByVal value As Integer)
            _splash_time = value
        End Set
    End Property



    ''' <summary>
    ''' frmpos holds this form's window handle while it exists; it is cleared when the handle is
    ''' destroyed and on closing.
    ''' </summary>
    Private Sub frm_pos_HandleCreated(sender As Object, e As System.EventArgs) Handles Me.HandleCreated
        frmpos = Me.Handle
    End Sub

    Private Sub frm_pos_HandleDestroyed(sender As Object, e As System.EventArgs) Handles Me.HandleDestroyed
        frmpos = Nothing
    End Sub
    ''' <summary>
    ''' Deserializes the VAT_Settings branch parameter from XML into cls_vat_settings. Any failure,
    ''' such as a missing row, an empty string or bad XML, falls back to a new default instance.
    ''' </summary>
    Public Sub Set_vat_Settings()
        Try
            Dim s As String = IsNull(get_parameter(BranchParameters.VAT_Settings, False)(0)("value"), "")
            Dim serializer As New XmlSerializer(GetType(cls_vat_settings))

            ' read the settings
            Dim reader As New StringReader(s)
            VAT_Settings = CType(serializer.Deserialize(reader), cls_vat_settings)
            reader.Close()
            reader.Dispose()
        Catch ex As Exception
            VAT_Settings = New MelriLio.cls_vat_settings
        End Try
    End Sub

    Public Property Logout_after_hold() As Boolean
        Get
            Return _Logout_after_hold
        End Get
        Set(ByVal value As Boolean)
            _Logout_after_hold = value
        End Set
    End Property

    Public Property Connect_Caller_ID() As Boolean
        Get
            Return _Connect_Caller_ID
        End Get
        Set(ByVal value As Boolean)
            _Connect_Caller_ID = value
        End Set
    End Property

    Public Property KeyBoardMode() As Boolean
        Get
            Return _KeyBoardMode
        End Get
        Set(ByVal value As Boolean)
            _KeyBoardMode = value
        End Set
    End Property

    ''' <summary>
    ''' Runs setup in order: day mode, shift details, design, sales date, privileges, parameters,
    ''' VAT, timers, functions and groups, promotions, modifiers and the caller device, then clears
    ''' the bill. A failed shift load sets DialogResult to Cancel and stops.
    ''' </summary>
    Private Sub frm_pos_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            If Me.DesignMode Then Exit Sub
            Day_Mode = IsNull(get_parameter(BranchParameters.Closing_Day_Mode, False)(0)("value"), "0")
            ' A "?" day mode value is treated as "0".
            If Day_Mode = "?" Then Day_Mode = "0"
            If load_pos_shift_details() = False Then
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Exit Sub
            End If
            frmwait = New frm_pleasewait
            Dim p As frm_pleasewait = frmwait
            p.Show()
            Set_POS_Design()

            Set_Sales_Date()

            System.Windows.Forms.Application.DoEvents()


            Timer1.Stop()
            UserName = login_user_name


            Set_pos_user_privilage()
            System.Windows.Forms.Application.DoEvents()


            branch_menu_type = IsNull(get_parameter(BranchParameters.Branch_Menu_Type, False)(0)("value"), 1)


            Logout_after_hold = IsNull(get_pos_parameter("logout_each_hold"), 0)
            Connect_Caller_ID = IsNull(get_pos_parameter("is_caller_id"), 0)
            KeyBoardMode = IsNull(get_pos_parameter("keyboard_mode"), 1)

            Set_vat_Settings()
            System.Windows.Forms.Application.DoEvents()

            Default_Delivery_Item = IsNull(get_parameter(BranchParameters.Default_Delivery_Item, False)(0)("value"), 0)
            ' The parameter is in seconds, e.g. 60 becomes a 60000 ms Timer1 interval.
            splash_time = IsNull(get_pos_parameter("Auto_Logout_Screen_POS_Timer"), 0) * 1000

            poledisplayNo = IsNull(get_sys_pos_parameter(BranchParameters.PoleDisplay_Port_Name, False)(0)("value"), Nothing)

            If splash_time = 0 Then
                Timer1.Enabled = False
            Else
                Timer1.Interval = splash_time
            End If

            If pos_call_centre.device_id <> 0 Then
                Dim STATE = frm_new_main.Call_centre1.phoneLineInformation

            End If


            System.Windows.Forms.Application.DoEvents()
            Is_loaded = True

            Selected_price_list = default_price_list

            Load_Pos_Functions()

            load_pos_groups()

            If splash_time = 0 Then
                Timer1.Enabled = False
            Else
                Timer1.Start()
            End If

            p.Hide()

            Set_Shift_Information()

            Load_Promotions()
            Load_Modifires_Grops()
            ' The caller device starts only when the parameter enables it and the device DLL is in
            ' the startup folder. The form handle passed here is where DefWndProc later picks up
            ' device messages.
            If Connect_Caller_ID = True Then
                If File.Exists(Application.StartupPath() & "\AD101Device.dll") Then
                    Mycaller1.Init(Me.Handle)
                End If
            End If
            ' An existing phone call object shows the line as offline. A successful registration
            ' shows it as on, with the SIP account display name; otherwise the status label is
            ' left as it was.
            If Not IsNothing(frm_new_main.Call_centre1.phoneCall) Then
                Me.Mycaller1_Connected(False)
                Me.lbl_caller_id_status.Text = "Offline"
            ElseIf frm_new_main.Call_centre1.phoneLineInformation = RegState.RegistrationSucceeded Then
                Me.Mycaller1_Connected(True)
                Me.lbl_caller_id_status.Text = frm_new_main.Call_centre1.phoneLine.SIPAccount.DisplayName
            End If
            clear_bill(False, True)

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Sub

    ''' <summary>
    ''' Copy followed by Clear keeps group_dst's schema without its rows. Groups with a nonzero
    ''' sales_price in the selected price list give a comma list of specifications_id, e.g. "3,7,9".
    ''' The matching rows of table 0 then fill the tree. With no such groups the tree is not
    ''' refilled.
    ''' </summary>
    Public Sub load_price_list_Menu()

        dst_selected_group = New DataSet
        dst_selected_group = group_dst.Copy
        dst_selected_group.Clear()

        Dim Groups() As DataRow = group_dst.Tables("group_price_list").Select("sales_price <>  0 " & " and price_list_master_id=" & Selected_price_list)
        Dim sp_id As String
        If Groups.Length > 0 Then
            For Each g As DataRow In Groups
                ' sp_id starts as Nothing, so the first id goes in without a leading comma.
                If IsNothing(sp_id) Then
                    sp_id = g.Item("specifications_id")
                Else
                    sp_id &= "," & g.Item("specifications_id")
                End If
            Next

            group_dst.Tables(0).Select("specifications_id in (" & sp_id & ")").CopyToDataTable(dst_selected_group.Tables(0), LoadOption.PreserveChanges)
            filltree(dst_selected_group)

        End If
    End Sub


    ''' <summary>
    ''' Works like load_price_list_Menu but picks groups from branch_menu for one branch: the
    ''' delivery row's branch when a delivery exists, otherwise the current branch.
    ''' </summary>
    Public Sub load_group_menu()
        dst_selected_group = New DataSet
        dst_selected_group = group_dst.Copy
        dst_selected_group.Clear()

        Dim brn As Integer
        If dst_job_order.Tables("delivery").Rows.Count > 0 Then
            brn = dst_job_order.Tables("delivery").Rows(0).Item("branch_master_id")
        Else
            brn = branch_master_id
        End If
        Dim drb() As DataRow = branch_menu.Tables(0).Select("branch_master_id=" & brn)
        Dim sp_id As String
        If drb.Length > 0 Then
            For Each g As DataRow In drb
                If IsNothing(sp_id) Then
                    sp_id = g.Item("specifications_id")
                Else
                    sp_id &= "," & g.Item("specifications_id")
                End If
            Next

            group_dst.Tables(0).Select("specifications_id in (" & sp_id & ")").CopyToDataTable(dst_selected_group.Tables(0), LoadOption.PreserveChanges)
            filltree(dst_selected_group)

        End If
    End Sub
End Class
