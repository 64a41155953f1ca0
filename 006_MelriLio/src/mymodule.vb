' Shared state and helpers for the point-of-sale client. Module-level fields hold the logged-in
' user, branch, POS, parameter DataSets and formatting settings, and most functions read from
' them. Branch, POS and privilege lookups filter those DataSets and fall back to a one-row table
' holding 0; for a missing branch or POS parameter they also insert a 0 row into the database.
' Money is formatted through currency_format, which set_currency_format rebuilds, and Round
' applies cash rounding. Errors surface through the module's own MsgBox, which logs exceptions
' through GetExceptionInfo, and transfere_transactions moves order-line quantity between two
' DataSets.
Imports System.Security.Cryptography
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO
Imports System.Net.Mail
Imports System.Net
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports SelreFen
Imports MaxSecurity
Imports RenriMex
Imports System.Runtime.InteropServices

Module mymodule

    Public Structure Account_Period
        Dim acc_period_id As Integer
        Dim acc_period_from_date As DateTime
        Dim acc_period_to_date As DateTime
    End Structure
    Public pos_shift_id As Integer
    ''' <summary>
    ''' Business date as text in date_frmt; Set_Sales_Date fills it and leaves it unchanged while
    ''' Day_Mode is "0".
    ''' </summary>
    Public Sales_Date As String

    Public Structure Call_centre_line
        Dim device_id As Integer
        Dim device_name As String
        Dim force_register As Boolean
        Dim display_name As String
        Dim user_name As String
        Dim register_name As String
        Dim register_pass As String
        Dim domain_name As String
        Dim domain_port As Integer
        Dim call_code As String
    End Structure

    ''' <summary>
    ''' T_mail holds the recipients, Sch the schedule times (Mail Settings shows them).
    ''' </summary>
    Public Structure M_Setting
        Dim Send As Boolean
        Dim id As String
        Dim pass As String
        Dim host As String
        Dim port As Integer
        Dim T_mail() As String
        Dim Sch() As String
        Dim SSL As Boolean
    End Structure

    ''' <summary>
    ''' Members carry the sys_parameter_id numbers that get_parameter and get_sys_pos_parameter
    ''' filter on, so no value may shift. Values count up from 1 except at the explicit 20, 43 and
    ''' 50, which leave 19, 42 and 49 without a member; trailing comments such as '16 mark the
    ''' running value.
    ''' </summary>
    Public Enum BranchParameters
        Default_Price_List = 1
        Assembly_Specifications
        Pos_Items_Specifications
        Closing_Inventory_Period
        Profit_And_Lose_Account
        Supplier_Genereal_Ledger_Account
        Customer_Genereal_Ledger_Account
        Salary_Account
        Payment_Voucher_Account
        Receipt_Voucher_Account
        Cost_Of_Sales_Account
        Inventory_Account
        Purchase_Account
        Pos_Groups
        POS_CASH_CUSTOMER_ID
        Default_Currency '16
        Cashier_Printer_Name
        Default_Comment_Item
        Print_After_Done_Process = 20
        Print_To_Kitchen_After_Done_Process
        Call_Centre_Screen_Delivery_Order_Mode_ID
        Call_Centre_Screen_Pick_up_Order_Mode_ID
        Branch_Menu_Type
        Default_Delivery_City_ID
        Waitres_and_Drivers_ID '26
        Defaulte_Pos_Order_Mode_New_Order '27
        Count_Of_Receipt
        Print_Shift_End_During_Close_Time
        Print_Day_End_During_Close_Time '30
        Delivery_Man_ID
        Delivery_Management_Mode_List
        Car_Seller_List_Employee_Positions
        Inventory_Item_Specifications '34
        Recipe_Item_Specifications
        LPO_Static_Sender_Branch_Master_ID
        LPO_Static_Receiver_Branch_Master_ID
        Branch_Mail_Sender_Details
        LPO_Send_Mail_To_List
        POS_Send_Mail_To_List
        Default_Delivery_Item '41'
        Payment_Type_Auto_Declaration_In_Cashier_Shift_Declare = 43 '43'
        Auto_Logout_Screen_POS_Timer '44'

        Print_Receipt_After_Split_Order '45'
        PoleDisplay_Port_Name
        VAT_Settings 'VAT Number
        Closing_Day_Mode
        Receipt_Settings = 50
        PrintReceiptNoInXReport
        PrintItemSoldInXReport
        BlockCloseShiftWithPindingOrders
        Default_Line_Discount_type
        POS_Design
        cls_x_z_report_settings '56
        Auto_Deduct_Area_With_Block_No '57
        Ask_Customer_Type_Before_Payment '58


    End Enum
    Public branch_menu As DataSet
    ''' <summary>
    ''' Either "0", meaning no day cutoff, or an "HH:mm" cutoff time that Set_Sales_Date parses with
    ''' GetTime.
    ''' </summary>
    Public Day_Mode As String
    Public default_language_master_id As Integer

    Private _group_dst As DataSet
    Public Property group_dst() As DataSet
        Get
            Return _group_dst
        End Get
        Set(ByVal value As DataSet)
            _group_dst = value
        End Set
    End Property
    Private _dst_job_order_mode_list As DataSet
    Public Property dst_job_order_mode_list() As DataSet
        Get
            Return _dst_job_order_mode_list
        End Get
        Set(ByVal value As DataSet)
            _dst_job_order_mode_list = value
        End Set
    End Property
    Private _dst_price_list As DataSet
    Public Property dst_price_list() As DataSet
        Get
            Return _dst_price_list
        End Get
        Set(ByVal value As DataSet)
            _dst_price_list = value
        End Set
    End Property
    Public dst_translation As DataSet
    ''' <summary>
    ''' Values match sys_privilage_id in the privilege tables that get_emp_privilage searches; they
    ''' run from 1 to 31, then Ask_Customer_Type_Before_Payment jumps to 58.
    ''' </summary>
    Public Enum Privilage_parameters
        Collect_Sales_From_Customer = 1 '1
        Return_Sales '2
        Override_Price '3
        Splite_Order '4
        Merge_Order '5
        Reteive_Order '6
        Change_Order_Mode '7
        Allow_Enter_Opening_Balance '8
        Max_Discount
        Allow_Modifiy_Opening_Balance_For_Other_Users '10'
        Delivery_Managment '11'
        Call_Centre_Button '12'
        Allow_Edit_GRN_Before_Post '13'
        Allow_Post_To_Account '14'
        Allow_To_Open_GRN_After_Post '15'
        Allow_Transfere_GRN '16'
        Allow_Edit_GRN_After_Post '17'
        Allow_Modify_Pos_Order '18'
        Allow_To_Create_Inventory_item '19'
        Allow_To_modifiy_Inventory_Item '20'
        Allow_To_Create_Or_Modifiy_Empoyee_Information '21'
        Allow_To_Change_Employee_Login '22'
        Staff_Food '23'
        Collect_Credit_Customer '24'
        Open_cash_drawer '25
        Show_Price_List_Button 'It used to show or hide if 2 to show
        Show_Receipt_Button 'It used to show or hide if 2 to show
        Allow_Open_Summary_Report_From_Retriev_Screen
        Allow_Transfere_Tables_in_Dine_In
        Allow_reprint_receipt '30
        Order_Module_Delete_Item '31
        Ask_Customer_Type_Before_Payment = 58

    End Enum
    ''' <summary>
    ''' These ids start at 1 until set; branch_master_id goes into the mail query and both parameter
    ''' inserts, company_master_id into the inserts.
    ''' </summary>
    Public login_emp_id As Integer = 1
    Public login_user_name As String
    Public company_master_id As Integer = 1
    Public branch_master_id As Integer = 1
    Public pos_id As Integer
    Public date_frmt As String = "dd/MMM/yyyy"
    ''' <summary>
    ''' Pattern used by Currency and by the price formatting in transfere_transactions; the
    ''' three-decimal default matches the default of _currency_decimal.
    ''' </summary>
    Public currency_format As String = "0.000"
    Public temp_dir As String = Application.StartupPath & "\temp\"
    Private _Current_shift_emp_id As Integer
    Public Property Current_shift_emp_id() As Integer
        Get
            Return _Current_shift_emp_id
        End Get
        Set(ByVal value As Integer)
            _Current_shift_emp_id = value
        End Set
    End Property
    Public pos_call_centre As Call_centre_line 'It used to save o=order requist onle
    Public frmpos As IntPtr = Nothing
    Public kitchenprinters As DataSet
    Public itemprinters As DataSet
    ''' <summary>
    ''' Reads the branch's mail settings. The query loads the rows for parameters 38, 40 and 48 of
    ''' this branch (Branch_Mail_Sender_Details, POS_Send_Mail_To_List and Closing_Day_Mode in
    ''' BranchParameters), but only row 38 is decrypted and parsed. With no such row, or decrypted
    ''' text equal to "vl", the default M_Setting comes back with Send False and both arrays
    ''' Nothing. On an exception the message shows and the function ends without a Return, which
    ''' also yields the default M_Setting.
    ''' </summary>
    Public Function load_mail_parameters() As M_Setting
        Dim m_set As New M_Setting
        Dim cn As SqlClient.SqlConnection = Nothing
        Dim cmd As SqlClient.SqlCommand = Nothing
        Try

            cn = conn.Get_Connection
            ' The added name column repeats the English name of the first company row on each
            ' returned row.
            Dim sql_get_user = "select *," & _
              "(select top(1) company_master_en_name from sys_company_master) as name" & _
              " from sys_parameter_value where sys_parameter_id in (38,40,48) and branch_master_id=" & branch_master_id & ";"


            cmd = New SqlClient.SqlCommand(sql_get_user, cn)

            Dim dt As New DataTable
            dt.Load(cmd.ExecuteReader())


            If dt.Rows.Count > 0 Then

                Dim rows = dt.Select("sys_parameter_id=38")
                If rows.Length > 0 Then


                    Dim d = MySecurity.DeCrypt(rows(0)("value"))

                    If d <> "vl" Then
                        ' The semicolon fields are id, pass, host, port, SSL, Send, the
                        ' comma-separated schedule times, then comma-separated recipients, as
                        ' Mail Settings' Ok writes them. Fewer than eight fields throws
                        ' and ends in the catch.
                        Dim fields() = d.Split(";")
                        m_set.id = fields(0)
                        m_set.pass = fields(1)
                        m_set.host = fields(2)
                        m_set.port = fields(3)
                        m_set.SSL = fields(4)
                        m_set.Send = fields(5)
                        m_set.Sch = fields(6).Split(",")
                        m_set.T_mail = fields(7).Split(",")
                    End If
                End If
            End If


            cn.Close()
            cn.Dispose()
            dt.Dispose()
            cmd.Dispose()
            Return m_set

        Catch ex As Exception
            If cmd IsNot Nothing Then cmd.Dispose()
            If cn IsNot Nothing Then
                cn.Close()
                cn.Dispose()
            End If
            MsgBox("cls_email.load_parameters : ... " & ex.Message, MsgBoxStyle.OkCancel)
        End Try


    End Function
    ''' <summary>
    ''' Builds the pattern from a decimal count and stores it in currency_format, e.g. 2 gives
    ''' "0.00" and 3 gives "0.000".
    ''' </summary>
    Public Sub set_currency_format(ByVal currency_decimal As Integer)
        Dim d = "0."
        For index = 1 To currency_decimal
            d = d & "0"
        Next
        currency_format = d
    End Sub
    ''' <summary>
    ''' Reads currency_format at call time, so the output follows the last set_currency_format; with
    ''' the default, 1.5 gives "1.500".
    ''' </summary>
    Public Function Currency(ByVal vl As Double) As String
        Return Format(vl, currency_format)
    End Function
    ''' <summary>
    ''' Turns "HH:mm" into minutes since midnight, e.g. "02:15" gives 2*60+15 = 135. Text without a
    ''' colon makes pos(1) throw, and non-numeric parts fail in CInt.
    ''' </summary>
    Public Function GetTime(ByVal vl As String) As Integer
        Dim pos = vl.Split(":")
        Return (CInt(pos(0)) * 60) + CInt(pos(1))
    End Function
    ''' <summary>
    ''' Checks local network availability first, then resolves a public host name; any DNS failure
    ''' counts as offline. The lookup runs on the calling thread, so a UI caller waits for the
    ''' resolver.
    ''' </summary>
    Public Function IsConnectedToInternet() As Boolean
        If My.Computer.Network.IsAvailable Then
            Try
                Dns.GetHostEntry("www.google.com")
                Return True
            Catch
                Return False
            End Try
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Converts minutes back to "HH:mm" through a two-decimal hours value, e.g. 135 gives 2.25 and
    ''' "02:15". Minutes carry that rounding: 125 gives 2.08, then 4.8 rounds to 5, giving "02:05".
    ''' The time pickers (format HH:mm) read only this form: Mono refuses "0:0".
    ''' </summary>
    Public Function SetTime(ByVal vl As Integer) As String
        Dim e = Format(CDec(vl / 60), "0.00")
        Dim h As Integer, m As Integer
        If e.Contains(".") Then
            Dim n = e.IndexOf(".")
            h = CInt(e.Substring(0, n))
            ' Removing h and the point leaves the hundredths digits, e.g. "2.25" gives "25", read
            ' as .25 hours = 15 minutes.
            Dim frac As String = e.Replace(h & ".", "")
            m = Convert.ToInt32(CDec("." & frac) * 60)

        Else
            ' Reached only when the formatted text has no point; m keeps its default 0.
            h = CInt(e)
        End If

        Return Format(h, "00") & ":" & Format(m, "00")

    End Function
    ''' <summary>
    ''' After the Day_Mode cutoff the business date is today; at or before it, yesterday. With
    ''' Day_Mode "04:00" (240 minutes), 02:30 (150) gives yesterday's date and 10:00 (600) gives
    ''' today's.
    ''' </summary>
    Public Sub Set_Sales_Date()


        If Day_Mode <> "0" Then
            Dim fd = GetTime(Day_Mode)


            ' Formatting Now to "HH:mm" and parsing it back compares whole minutes; the strict >
            ' sends the cutoff minute itself to the previous day.
            If GetTime(Format(Now(), "HH:mm")) > fd Then

                Sales_Date = Format(Now(), date_frmt)

            Else
                Sales_Date = Format(DateAdd(DateInterval.Day, -1, Now()), date_frmt)
            End If
        End If
    End Sub

    Public sys_privilage_type_id As Integer
    Public sys_privilage_type_name As String
    ''' <summary>
    ''' Table 0 holds one row per sys_parameter_id with a value column, searched by get_parameter.
    ''' </summary>
    Public branch_parameters As DataSet
    ''' <summary>
    ''' Id 2 reads as "English", any other id as "arabic". The setter matches only the exact text
    ''' "English"; every other value, "arabic" included, selects language_master.Arabic.
    ''' </summary>
    Public Property Selected_Language() As String
        Get
            Select Case default_language_master_id
                Case 2
                    Return "English"
                Case Else
                    Return "arabic"
            End Select
        End Get
        Set(ByVal value As String)
            Select Case value
                Case "English"
                    default_language_master_id = language_master.English
                    Exit Property
                Case Else
                    default_language_master_id = language_master.Arabic
                    Exit Property
            End Select
        End Set
    End Property
    Public Property dst_company_details As DataSet = Nothing
    Public Property dst_branches_details As DataSet = Nothing
    Public Property dst_sys_branch_payment_type_master As DataSet
    Private _user_privilage As DataSet
    ''' <summary>
    ''' Receives the error text that GetExceptionInfo builds.
    ''' </summary>
    Public Property EventLog As New MaxEvents("Max Restaurants")

    ''' <summary>
    ''' Table 0 is searched by get_emp_privilage when no DataSet is passed to it.
    ''' </summary>
    Public Property user_privilage() As DataSet
        Get
            Return _user_privilage
        End Get
        Set(ByVal value As DataSet)
            _user_privilage = value
        End Set
    End Property
    Public dst_offers As DataSet = Nothing
    Public Property printtokitchen As Boolean
    Public Property Auto_Print_Sticker As Boolean
    Public Property cashierprintername As String
    ''' <summary>
    ''' Appends each character that IsNumeric accepts on its own. The start value depends on the
    ''' whole input: for non-numeric text total starts as "0", so "ab12" gives "012" and "" gives
    ''' "0"; for numeric text it starts as Nothing, so "12.5" gives "125".
    ''' </summary>
    Public Function get_numeric_value(ByVal vl As String) As String
        Dim total As String = 0
        If IsNumeric(vl) Then
            total = Nothing
        End If
        Dim ii = vl
        For I = 0 To ii.Length - 1
            Dim char0 As String = ii.Chars(I)
            If IsNumeric(char0) Then

                total = total & char0
            End If
        Next

        Return total
    End Function
    ''' <summary>
    ''' Setting this does not rebuild currency_format; set_currency_format must be called with the
    ''' same count for Currency to follow.
    ''' </summary>
    Private _currency_decimal As Integer = 3
    Public Property currency_decimal() As Integer
        Get
            Return _currency_decimal
        End Get
        Set(ByVal value As Integer)
            _currency_decimal = value
        End Set
    End Property
    Public pos_call_centre_user As String

    ''' <summary>
    ''' user32 keybd_event synthesizes a key press or release for a virtual key; Display_Desktop is
    ''' its only caller here.
    ''' </summary>
    Private Declare Sub keybd_event Lib "user32.dll" _
 (ByVal bVk As Byte,
 ByVal bScan As Byte,
 ByVal dwFlags As UInteger,
 ByVal dwExtraInfo As UInteger)
    ''' <summary>
    ''' Flag 0 presses the key and KEYEVENTF_KEYUP releases it.
    ''' </summary>
    Private Const KEYEVENTF_KEYDOWN = &H0
    Private Const KEYEVENTF_KEYUP = &H2

    ''' <summary>
    ''' Inserts a value-0 row for the current branch, company and pos_id. sys_pos_parameters is not
    ''' changed here, so get_sys_pos_parameter sees the row only once that DataSet is loaded again.
    ''' Nothing is written unless Get_Connection returns an open connection.
    ''' </summary>
    Public Sub Add_new_pos_parameter(ByVal sys_parameter_id As Integer)
        Dim cn As Data.SqlClient.SqlConnection = conn.Get_Connection
        If cn.State = Data.ConnectionState.Open Then
            Dim sql_insert = "insert into sys_pos_parameter_value ( branch_master_id, company_master_id, sys_pos_id, sys_parameter_id, value) values " & _
                                       " ( @branch_master_id, @company_master_id, @sys_pos_id, @sys_parameter_id, @value) "

            Dim cmd As New Data.SqlClient.SqlCommand(sql_insert, cn)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.AddWithValue("@branch_master_id", branch_master_id)
            cmd.Parameters.AddWithValue("@company_master_id", company_master_id)
            cmd.Parameters.AddWithValue("@sys_pos_id", pos_id)
            cmd.Parameters.AddWithValue("@value", 0)
            cmd.Parameters.AddWithValue("@sys_parameter_id", sys_parameter_id)
            cmd.ExecuteNonQuery()
            Data.SqlClient.SqlConnection.ClearAllPools()
            cn.Close()
            cn.Dispose()
            cmd.Dispose()
        End If

    End Sub
    ''' <summary>
    ''' Same value-0 insert at branch level, without a POS id; branch_parameters is not changed, so
    ''' get_parameter sees the row only after a reload.
    ''' </summary>
    Public Sub Add_new_branch_parameter(ByVal sys_parameter_id As Integer)
        Dim cn As Data.SqlClient.SqlConnection = conn.Get_Connection
        If cn.State = Data.ConnectionState.Open Then
            Dim sql_insert = "insert into sys_parameter_value ( branch_master_id, company_master_id, " & _
                " sys_parameter_id, value) values " & _
                                       " ( @branch_master_id, @company_master_id,  @sys_parameter_id, @value) "

            Dim cmd As New Data.SqlClient.SqlCommand(sql_insert, cn)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.AddWithValue("@branch_master_id", branch_master_id)
            cmd.Parameters.AddWithValue("@company_master_id", company_master_id)


            cmd.Parameters.AddWithValue("@value", 0)
            cmd.Parameters.AddWithValue("@sys_parameter_id", sys_parameter_id)
            cmd.ExecuteNonQuery()
            Data.SqlClient.SqlConnection.ClearAllPools()
            cn.Close()
            cn.Dispose()
            cmd.Dispose()
        End If

    End Sub
    ''' <summary>
    ''' Reads a named column from the first row of table 1, a different table from the
    ''' row-per-parameter table 0 that get_sys_pos_parameter searches; an empty table 1 throws on
    ''' Rows(0).
    ''' </summary>
    Public Function get_pos_parameter(ByVal parameter As String) As Object
        Return sys_pos_parameters.Tables(1).Rows(0)(parameter)
    End Function
    Public sys_pos_parameters As DataSet
    ''' <summary>
    ''' Finds a branch parameter by its enum number. When none exists it can alert, inserts a 0 row,
    ''' and returns one row from a new table whose String column value holds "0", so callers reading
    ''' rows(0)("value") always get a row.
    ''' </summary>
    Public Function get_parameter(ByVal parameter As BranchParameters, Optional ByVal Alert As Boolean = False) As DataRow()

        ' & joins the enum as its number, e.g. Default_Currency filters on sys_parameter_id=16,
        ' while ToString in the alert shows the member name.
        Dim rows = branch_parameters.Tables(0).Select("sys_parameter_id=" & parameter)
        If rows.Length <= 0 Then
            If Alert Then
                MsgBox("Please ,set system parameter value for " & parameter.ToString)
            End If

            Add_new_branch_parameter(parameter)
            Dim dt As New DataTable
            dt.Columns.Add("value")
            dt.Rows.Add(0)

            rows = Nothing
            Return dt.Select
        End If
        Return rows
    End Function
    ''' <summary>
    ''' Same fallback as get_parameter, but the filter also requires sys_pos_id to equal pos_id, so
    ''' a row saved for another terminal is not found and one is inserted for this terminal.
    ''' </summary>
    Public Function get_sys_pos_parameter(ByVal parameter As BranchParameters, Optional ByVal Alert As Boolean = False) As DataRow()

        Dim rows = sys_pos_parameters.Tables(0).Select("sys_parameter_id = " & parameter & " and sys_pos_id = " & pos_id)
        If rows.Length <= 0 Then
            If Alert Then
                MsgBox("Please ,set system parameter value for " & parameter.ToString)
            End If

            Add_new_pos_parameter(parameter)
            Dim dt As New DataTable
            dt.Columns.Add("value")
            dt.Rows.Add(0)


            Return dt.Select
        End If
        Return rows
    End Function
    ''' <summary>
    ''' Searches table 0 of dst when given, else of user_privilage. With no match it returns one row
    ''' whose String column sys_privilage_value holds "0", so a missing privilege reads as 0.
    ''' </summary>
    Public Function get_emp_privilage(ByVal parameter As Privilage_parameters, Optional ByVal dst As DataSet = Nothing) As DataRow()
        Dim rows As DataRow()
        If IsNothing(dst) Then
            rows = user_privilage.Tables(0).Select("sys_privilage_id=" & parameter)
        Else
            rows = dst.Tables(0).Select("sys_privilage_id=" & parameter)
        End If


        If rows.Length > 0 Then
            Return rows
        End If
        Dim dt As New DataTable
        dt.Columns.Add("sys_privilage_value")
        dt.Rows.Add(0)
        rows = dt.Select
        dt.Dispose()
        Return rows

    End Function

    ''' <summary>
    ''' Builds one text from the exception type, its HRESULT as eight hex digits, message and stack
    ''' trace, then adds a line for each frame that has a source line number, which frames carry
    ''' only when debug symbols are present. The text is written to EventLog as an error entry and
    ''' returned.
    ''' </summary>
    Public Function GetExceptionInfo(ByVal ex As System.Exception) As String
        Dim exInfo As String
        Dim hrInt As Integer = Marshal.GetHRForException(ex)
        ' Build the exception info string
        exInfo = (ex.GetType.ToString & "(0x" & hrInt.ToString("X8") & "): " & ex.Message & Environment.NewLine & ex.StackTrace & Environment.NewLine)
        ' Now iterate through the trace stack
        Dim stackFrames() As StackFrame = New StackTrace(ex, True).GetFrames()

        For Each sf As StackFrame In stackFrames
            If sf.GetFileLineNumber() > 0 Then
                ' Add the filename(without drive/sub-dir) and line number for easy reference
                exInfo &= "Line:" & sf.GetFileLineNumber() & " Filename: " & System.IO.Path.GetFileName(sf.GetFileName()) & Environment.NewLine
            End If
        Next

        EventLog.Message(exInfo, EventLogEntryType.Error)
        Return exInfo

    End Function

    ''' <summary>
    ''' Unqualified MsgBox calls in this module resolve here rather than to Interaction.MsgBox, so
    ''' they show frmmessage. An Exception prompt is expanded through GetExceptionInfo, which also
    ''' logs it; other prompts use ToString. The form is disposed after the dialog closes and its
    ''' DialogResult is returned.
    ''' </summary>
    Public Function MsgBox(ByVal Prompt As Object, Optional ByVal Buttons As MsgBoxStyle = MsgBoxStyle.OkOnly,
                           Optional ByVal icon As MessageBoxIcon = MessageBoxIcon.None) As DialogResult


        Using frm As New frmmessage
        frm.Buttons = Buttons
        If TypeOf Prompt Is Exception Then
            frm.LinkLabel1.Text = GetExceptionInfo(CType(Prompt, Exception))
        Else
            frm.LinkLabel1.Text = Prompt.ToString
        End If
        Return frm.ShowDialog
        End Using
    End Function

    ''' <summary>
    ''' Cash rounding to steps of 0.005 on the third decimal. Without state the last digit drops:
    ''' 1-4 become 0 and 5-9 become 5, so 1.237 gives 1.235 and 1.234 gives 1.230. With state, 1-2
    ''' go to 0, 3-7 go to 5 and 8-9 carry to the next hundredth, so 1.232 gives 1.230, 1.234 gives
    ''' 1.235 and 1.238 gives 1.240.
    ''' </summary>
    Public Function Round(ByVal No As String, Optional state As Boolean = False) As Decimal
        ' state for 0.000
        '@No input value
        '@state if true always round up
        Try
            Dim n As Double
            ' Format first rounds to three decimals, so nn is the value in thousandths, e.g.
            ' "1.2374" becomes "1.237" and nn "1237".
            Dim In_str = Format(CDec(No), "0.000")
            Dim nn = In_str.Replace(".", "")
            Dim l As String = In_str.Split(".")(1).Length
            If CDbl(l) > 2 Then
                n = CLng(nn)

                If Not state Then
                    If n Mod 10 < 5 And n Mod 10 > 0 Then
                        nn = nn.Substring(0, nn.Length - 1) & 0


                    ElseIf n Mod 10 <= 9 And n Mod 10 >= 5 Then
                        nn = nn.Substring(0, nn.Length - 1) & 5

                    End If

                Else
                    If n Mod 10 < 3 And n Mod 10 > 0 Then
                        nn = nn.Substring(0, nn.Length - 1) & 0


                    ElseIf n Mod 10 <= 7 And n Mod 10 >= 3 Then
                        nn = nn.Substring(0, nn.Length - 1) & 5

                    ElseIf n Mod 10 <= 9 And n Mod 10 > 7 Then
                        ' The carry adds one to the hundredths and appends 0, e.g. 1.298 gives
                        ' "129"+1 = "1300", that is 1.300.
                        nn = (CLng(nn.Substring(0, nn.Length - 1)) + 1).ToString & 0

                    End If
                End If

                ' l is the text "3", so this scales back, e.g. 1235 / 10^3 = 1.235.
                n = CLng(nn) / 10 ^ l
            Else
                n = CDbl(No)
            End If
            Return Format(n, "0.000")
        Catch ex As Exception
            ' With no Return after the dialog, the caller gets 0.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Function

    ''' <summary>
    ''' Nothing, DBNull or empty text become 0 before Currency, so DBNull gives "0.000" with the
    ''' default format. Text that cannot convert to Double, such as "abc", throws in the call and
    ''' comes back unchanged.
    ''' </summary>
    Function IsNull_Curr(ByVal Value As Object, Optional ByVal Curr_format As Boolean = False) As String
        Try
            Return Currency(IsNull(Value, 0))
        Catch ex As Exception
            Return CStr(Value)
        End Try

    End Function
    ''' <summary>
    ''' Returns New_value (default "") for Nothing, DBNull and empty text, and Value otherwise.
    ''' Dates and numbers return before the comparison with "", which only sees other values;
    ''' IsNull(DBNull.Value, 0) and IsNull("", 0) both give 0.
    ''' </summary>
    Function IsNull(ByVal Value As Object, Optional ByVal New_value As Object = "") As Object
        If IsNothing(Value) Then
            Return New_value
        ElseIf IsDate(Value) Then
            Return Value
        ElseIf IsDBNull(Value) Then
            Return New_value
        ElseIf IsNumeric(Value) Then
            Return Value
        ElseIf Value = "" Then
            Return New_value
        Else
            Return Value
        End If
    End Function
    ''' <summary>
    ''' Writes a printer control sequence to a file and passes that file to the print command in a
    ''' hidden shell. On Error Resume Next skips any failing step, so the caller cannot tell whether
    ''' the command went out.
    ''' </summary>
    Public Sub OpenDrawer()
        On Error Resume Next
        FreeFile()
        FileOpen(1, "c:\escapes.txt", OpenMode.Output)
        PrintLine(1, ChrW(27) & "p" & ChrW(0))
        FileClose(1)
        Dim drawer_cmd As String = "print /d: c:\escapes.txt"
        Shell(drawer_cmd, AppWinStyle.Hide)
    End Sub
    ''' <summary>
    ''' An empty array gives Nothing; a decoding error shows the dialog and, with no Return on that
    ''' path, also gives Nothing.
    ''' </summary>
    Public Function Load_Pic(ByVal b As Byte()) As Image
        Try
            If Not IsDBNull(b) Then
                If b.Length > 0 Then
                    Dim ms As New MemoryStream(b, True)
                    ms.Write(b, 0, b.Length)
                    ' The outer Bitmap copies the decoded image, so the result does not depend on
                    ' the MemoryStream staying open.
                    Return New Bitmap(New Bitmap(ms))
                End If
                Return Nothing
            End If
            Return Nothing
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Moves quantity of one order line from dst_original to dst_return. A line is every tran row
    ''' with this job_order_tran_id: the type 1 row holds qty and prices, the others are modifiers.
    ''' When qty exceeds 1 the user picks an amount, capped at the main row's qty; cancelling leaves
    ''' both sets unchanged. Prices move pro rata: qty 4, net 10.000 and VAT 0.500, moving 1, gives
    ''' 2.500 and 0.125 in the return set and leaves 3, 7.500 and 0.375.
    ''' </summary>
    Sub transfere_transactions(ByVal job_order_tran_id As Integer, ByVal dst_original As DataSet, ByVal dst_return As DataSet)
        ' Exceptions are caught and dropped; changes already made to either DataSet stay.
        Try

            Dim src_rows = dst_original.Tables("tran").Select("job_order_tran_id=" & job_order_tran_id)

            ' The line must have a type 1 row; otherwise (0) throws and the empty catch ends the
            ' call.
            Dim row_main = dst_original.Tables("tran").Select("job_order_tran_id=" & job_order_tran_id & " and job_order_tran_type_id=1")(0)
            Dim src_rows_modifiers = dst_original.Tables("tran").Select("job_order_tran_id=" & job_order_tran_id & " and job_order_tran_type_id<>1")

            Dim des_rows = dst_return.Tables("tran").Select("job_order_tran_id=" & job_order_tran_id)
            Dim qty = CDec(src_rows(0)("qty"))

            ' First transfer of this line: rows are copied by column position, so both tran tables
            ' need the same column order.
            If des_rows.Length = 0 Then
                If src_rows(0)("qty") > 1 Then
                    Dim frm_a As New frm_qty
                    frm_a.TextBox1.Text = src_rows(0)("qty")
                    If frm_a.ShowDialog = DialogResult.OK Then
                        qty = Math.Min(CDec(frm_a.TextBox1.Text), CDec(row_main("qty")))
                    Else
                        Exit Sub
                    End If

                End If
                For Each row In src_rows
                    Dim ro = dst_return.Tables("tran").Rows.Add
                    For i = 0 To row.ItemArray.Length - 1
                        ro(i) = row(i)
                    Next

                    ' status "new" and from_tran mark the copy and point back at the original
                    ' line; modifiers carry no VAT in the return set.
                    ro("status") = "new"
                    ro("from_tran") = row_main("job_order_tran_id")
                    If ro("job_order_tran_type_id") = 1 Then
                        ro("qty") = qty
                        ro("net_price") = Format(CDec((row_main("net_price") / row_main("qty")) * qty), currency_format)
                        ro("vat_amt") = Format(CDec((row_main("vat_amt") / row_main("qty")) * qty), currency_format)

                    Else
                        ro("modifiers_qty") = qty
                        ro("vat_amt") = 0

                    End If


                Next
                ' AcceptChanges marks every row Unchanged, so RowState no longer shows the copies
                ' as added.
                dst_return.AcceptChanges()
            Else
                If src_rows(0)("qty") > 1 Then
                    Dim frm_a As New frm_qty
                    frm_a.TextBox1.Text = src_rows(0)("qty")
                    If frm_a.ShowDialog = DialogResult.OK Then
                        qty = Math.Min(CDec(frm_a.TextBox1.Text), CDec(row_main("qty")))
                    Else
                        Exit Sub
                    End If

                End If

                ' Line already in the return set: the moved qty and its share of net and VAT are
                ' added to the existing rows.
                For Each row In dst_return.Tables("tran").Select("job_order_tran_id=" & job_order_tran_id)

                    If row("job_order_tran_type_id") = 1 Then
                        row("qty") += qty
                        row("net_price") += Format(CDec((row_main("net_price") / row_main("qty")) * qty), currency_format)
                        row("vat_amt") += Format(CDec((row_main("vat_amt") / row_main("qty")) * qty), currency_format)
                    Else
                        row("modifiers_qty") += qty

                    End If
                Next


                dst_return.AcceptChanges()
            End If

            ' Quantity left on the original line; zero means the whole line moved.
            Dim new_qty As Decimal = row_main("qty") - qty
            If new_qty <> 0 Then
                ' The prompted quantity is capped at the line's qty, so this is not negative
                ' here.
                If new_qty < 0 Then
                    new_qty *= -1
                End If
                ' Both amounts divide by the old qty, so qty must be assigned last; assigning it
                ' first would scale VAT by the remaining qty.
                Dim nnet As Decimal = Format(CDec((row_main("net_price") / row_main("qty")) * new_qty), currency_format)
                row_main("net_price") = nnet
                row_main("vat_amt") = Format(CDec((row_main("vat_amt") / row_main("qty")) * new_qty), currency_format)
                row_main("qty") = new_qty

                For Each row In src_rows_modifiers
                    ' Modifiers follow the main row's remaining quantity.
                    row("modifiers_qty") = new_qty

                Next

                dst_original.AcceptChanges()
            Else

                ' Removes one matching row per pass and selects again after each removal, until
                ' none match.
                Do

                    src_rows = dst_original.Tables("tran").Select("job_order_tran_id=" & job_order_tran_id)
                    If src_rows.Length > 0 Then
                        For Each row In src_rows
                            dst_original.Tables("tran").Rows.Remove(row)
                            dst_original.AcceptChanges()
                            Exit For

                        Next
                    Else
                        Exit Do
                    End If
                Loop
            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Logs one call into sys_call_history_master; phone_no and customer_id go through IsNull, so
    ''' Nothing becomes "", while the other values pass as given. There is no Catch, so a failed
    ''' insert reaches the caller, but Finally still closes and disposes the connection.
    ''' </summary>
    Sub update_sys_call_history_master(ByVal phone_no As String, ByVal customer_id As String, ByVal call_status As String, ByVal extension As String, ByVal emp_id As String)
        Dim cn As Data.SqlClient.SqlConnection = conn.Get_Connection
        Try
        ' DoEvents lets queued window messages run before the insert holds the UI thread.
        Application.DoEvents()
        Dim sql_insert As String = "insert into sys_call_history_master ( phone_no," & _
        " customer_id, call_status, extension, emp_id) values " & _
        "( @phone_no, @customer_id, @call_status, @extension, @emp_id)"

        Dim cmd As New Data.SqlClient.SqlCommand(sql_insert, cn)
        cmd.CommandType = CommandType.Text
        cmd.Parameters.AddWithValue("@phone_no", IsNull(phone_no, ""))
        cmd.Parameters.AddWithValue("@customer_id", IsNull(customer_id, ""))
        cmd.Parameters.AddWithValue("@call_status", call_status)
        cmd.Parameters.AddWithValue("@extension", extension)
        cmd.Parameters.AddWithValue("@emp_id", emp_id)
        cmd.ExecuteNonQuery()
        Data.SqlClient.SqlConnection.ClearAllPools()
        cmd.Dispose()
        Finally
        cn.Close()
        cn.Dispose()
        End Try
    End Sub
    Public Function SetDefaultPrinter(Name As String) As Boolean
        ' Runs PrintUIEntry with /y and the name in /n; double quotes are stripped so the name
        ' stays one quoted argument. Shell returns without waiting, so the change may not be
        ' applied yet when this returns.
        Shell(String.Format("rundll32 printui.dll,PrintUIEntry /y /n ""{0}""", Name.Replace("""", "")), AppWinStyle.MinimizedFocus)
    End Function

    ''' <summary>
    ''' Presses two virtual keys in order and releases them in reverse order, so the system sees the
    ''' first held while the second is pressed.
    ''' </summary>
    Public Sub Display_Desktop()
        keybd_event(&H5B, 0, KEYEVENTF_KEYDOWN, 0)
        keybd_event(&H44, 0, KEYEVENTF_KEYDOWN, 0)
        keybd_event(&H44, 0, KEYEVENTF_KEYUP, 0)
        keybd_event(&H5B, 0, KEYEVENTF_KEYUP, 0)
    End Sub
End Module
