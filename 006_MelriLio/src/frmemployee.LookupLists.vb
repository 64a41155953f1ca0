' Fills the employee form's lookup combo boxes from SQL Server, runs the form's start-up sequence
' and resets the entry fields for a new employee. Each loader gets a connection from
' MelriLio.conn.Get_Connection and fills a fresh DataSet through a SqlDataAdapter. It then closes
' and disposes the connection and command, and binds the table to one combo with an id ValueMember
' and a DisplayMember chosen by Selected_Language. The company and branch lists are chained: a
' change of company, including the first pick made while loading, reloads the branches for that
' company id. Clear_new_employee depends on the "None" privilege row and on get_max_att_code for
' the next employee code. Loader errors are shown in a message box and not rethrown, so the form
' stays open with that list possibly unbound or only partly set up.
Partial Public Class frmemployee
    Inherits myform

    ''' <summary>
    ''' Binds the privilege type combo and appends a local "None" row with id 0, so the form has a
    ''' "no privilege type" choice that does not exist in the database table.
    ''' </summary>
    Public Sub Load_sys_privilage_type_master()
        Try
            Dim cmd As SqlClient.SqlCommand
            Dim da As SqlClient.SqlDataAdapter
            Dim sql As String
            Dim conn As SqlClient.SqlConnection
            ' SqlDataAdapter.Fill opens a closed connection itself and closes it again afterwards,
            ' so this works whether Get_Connection returns the connection open or closed.
            conn = MelriLio.conn.Get_Connection
            sql = "select *  from sys_privilage_type_master"
            cmd = New SqlClient.SqlCommand(sql, conn)
            cmd.CommandType = CommandType.Text
            Dim ds As DataSet = New DataSet
            da = New SqlClient.SqlDataAdapter(cmd)
            ' The DataSet is new and receives only this result, so Tables(0) below is the same
            ' table as Tables("sys_privilage_type_master").
            da.Fill(ds, "sys_privilage_type_master")
            If Not IsNothing(conn) Then
                If conn.State = ConnectionState.Open Then
                    ' ClearAllPools empties every connection pool in the process, not just this
                    ' connection's, so the next Get_Connection call starts a new physical
                    ' connection.
                    SqlClient.SqlConnection.ClearAllPools()
                    conn.Close()
                End If
                conn.Dispose()
            End If
            cmd.Dispose()
            Dim dr As DataRow
            ' Rows.Add() with no arguments creates and appends an empty row, which is then given
            ' id 0 and the name "None"; it ends up after the fetched rows.
            dr = ds.Tables(0).Rows.Add()
            dr("sys_privilage_type_id") = 0
            dr("sys_privilage_type_name") = "None"
            ' AcceptChanges marks the added row as unchanged, so the table holds no pending insert
            ' and looks like plain fetched data.
            ds.AcceptChanges()
            cmb_privilage_type.DataSource = ds.Tables("sys_privilage_type_master")
            If Selected_Language = "Arabic" Then
                cmb_privilage_type.DisplayMember = "sys_privilage_type_name"
            Else
                cmb_privilage_type.DisplayMember = "sys_privilage_type_name"
            End If
            cmb_privilage_type.ValueMember = "sys_privilage_type_id"
            ' This selects the "None" row, because it is the one whose id is 0. Clear_new_employee
            ' uses the same value later, so this row must exist first.
            cmb_privilage_type.SelectedValue = 0
        Catch ex As Exception
            ' The exception is passed straight to MsgBox as the prompt and is not rethrown, so the
            ' caller carries on with the next loader.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the religion combo. No selection is forced here, so what appears selected is left to
    ''' the data binding.
    ''' </summary>
    Public Sub Load_religions()
        Try
            Dim conn As SqlClient.SqlConnection
            Dim cmd As SqlClient.SqlCommand
            Dim da As SqlClient.SqlDataAdapter
            Dim sql As String
            conn = MelriLio.conn.Get_Connection
            sql = "select religion_id, religion_en_name, religion_ar_name from hr_religion_master"
            cmd = New SqlClient.SqlCommand(sql, conn)
            cmd.CommandType = CommandType.Text
            Dim ds As DataSet = New DataSet
            da = New SqlClient.SqlDataAdapter(cmd)
            da.Fill(ds, "hr_religion_master")
            If Not IsNothing(conn) Then
                If conn.State = ConnectionState.Open Then
                    SqlClient.SqlConnection.ClearAllPools()
                    conn.Close()
                End If
                conn.Dispose()
            End If
            cmd.Dispose()
            cmbreligion.DataSource = ds.Tables("hr_religion_master")
            ' Any Selected_Language value other than "arabic" falls back to the English name
            ' column.
            If Selected_Language = "arabic" Then
                cmbreligion.DisplayMember = "religion_ar_name"
            Else
                cmbreligion.DisplayMember = "religion_en_name"
            End If
            cmbreligion.ValueMember = "religion_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Loads companies through a stored procedure. The result set must contain company_master_id
    ''' and both name columns, or setting DisplayMember or ValueMember throws and the catch reports
    ''' it.
    ''' </summary>
    Public Function load_sys_company_master()
        Try
            Dim conn As SqlClient.SqlConnection
            Dim cmd As SqlClient.SqlCommand
            Dim da As SqlClient.SqlDataAdapter
            Dim sql As String
            conn = MelriLio.conn.Get_Connection
            sql = "load_sys_company_master"
            cmd = New SqlClient.SqlCommand(sql, conn)
            cmd.CommandType = CommandType.StoredProcedure
            da = New SqlClient.SqlDataAdapter(cmd)
            Dim ds As DataSet = New DataSet
            da.Fill(ds, "load_sys_company_master")
            If Not IsNothing(conn) Then
                If conn.State = ConnectionState.Open Then
                    SqlClient.SqlConnection.ClearAllPools()
                    conn.Close()
                End If
                conn.Dispose()
            End If
            cmd.Dispose()
            cmb_company_master.DataSource = ds.Tables("load_sys_company_master")
            If Selected_Language = "arabic" Then
                cmb_company_master.DisplayMember = "company_master_ar_name"
            Else
                cmb_company_master.DisplayMember = "company_master_en_name"
            End If
            cmb_company_master.ValueMember = "company_master_id"
            ' SelectedIndex = 0 on an empty list would throw. With rows present, it selects the
            ' first company. Setting ValueMember (on Mono) or the pick raises a change event that
            ' fills the branch list, so the branch list needs no separate load in frmemployee_Load.
            If (ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0) Then
                cmb_company_master.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Chains the branch list to the company list; because both events are handled, one company
    ''' change can run the branch query more than once.
    ''' </summary>
    Private Sub cmb_company_master_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_company_master.SelectedValueChanged, cmb_company_master.ValueMemberChanged
        ' Setting the DataSource raises this event before ValueMember is set. At that point
        ' SelectedValue is a DataRowView, not an id. The numeric check skips that call, and
        ' branches load only for a real company id. Setting ValueMember raises
        ' SelectedValueChanged on .NET but only ValueMemberChanged on Mono, hence both.
        If IsNumeric(cmb_company_master.SelectedValue) Then
            ' SelectedValue is an Object here and is converted to Integer for the parameter. For
            ' example, company id 3 loads the branches of company 3.
            load_sys_company_branches_list(cmb_company_master.SelectedValue)
        End If
    End Sub

    ''' <summary>
    ''' Replaces the branch combo's DataSource on every call, so the branches of a previously chosen
    ''' company are dropped rather than merged.
    ''' </summary>
    Public Sub load_sys_company_branches_list(company_master_id As Integer)
        Try
            Dim conn As SqlClient.SqlConnection
            Dim cmd As SqlClient.SqlCommand
            Dim da As SqlClient.SqlDataAdapter
            Dim ds As New DataSet
            Dim sql As String
            conn = MelriLio.conn.Get_Connection
            sql = "load_sys_branch_master"
            cmd = New SqlClient.SqlCommand(sql, conn)
            cmd.CommandType = CommandType.StoredProcedure
            ' The id goes to the procedure as a parameter, not as text in the SQL.
            cmd.Parameters.Add("@company_master_id", company_master_id)
            da = New SqlClient.SqlDataAdapter(cmd)
            da.Fill(ds, "load_sys_branch_master")
            If Not IsNothing(conn) Then
                If conn.State = ConnectionState.Open Then
                    SqlClient.SqlConnection.ClearAllPools()
                    conn.Close()
                End If
                conn.Dispose()
            End If
            cmd.Dispose()
            cmb_branch_master.DataSource = ds.Tables("load_sys_branch_master")
            If Selected_Language = "arabic" Then
                cmb_branch_master.DisplayMember = "branch_master_ar_name"
            Else
                cmb_branch_master.DisplayMember = "branch_master_en_name"
            End If
            cmb_branch_master.ValueMember = "branch_master_id"
            ' The selection is only attempted when the procedure returned rows; with no branches
            ' the combo is left bound to an empty table.
            If (ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0) Then
                ' This picks a branch only if one of the returned rows has branch_master_id 0.
                cmb_branch_master.SelectedValue = 0
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Loads countries for the nationality combo through a stored procedure; the result set must
    ''' supply country_id and both name columns.
    ''' </summary>
    Public Sub Load_Nationality()
        Try
            Dim conn As SqlClient.SqlConnection
            Dim cmd As SqlClient.SqlCommand
            Dim da As SqlClient.SqlDataAdapter
            Dim sql As String
            conn = MelriLio.conn.Get_Connection
            sql = "load_sys_country_master"
            cmd = New SqlClient.SqlCommand(sql, conn)
            cmd.CommandType = CommandType.StoredProcedure
            Dim ds As DataSet = New DataSet
            da = New SqlClient.SqlDataAdapter(cmd)
            da.Fill(ds, "load_sys_country_master")
            If Not IsNothing(conn) Then
                If conn.State = ConnectionState.Open Then
                    SqlClient.SqlConnection.ClearAllPools()
                    conn.Close()
                End If
                conn.Dispose()
            End If
            cmd.Dispose()
            cmbnationality.DataSource = ds.Tables("load_sys_country_master")
            If Selected_Language = "arabic" Then
                cmbnationality.DisplayMember = "country_ar_name"
            Else
                cmbnationality.DisplayMember = "country_en_name"
            End If
            cmbnationality.ValueMember = "country_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the blood group combo from a fixed column list, so the table only needs these three
    ''' columns.
    ''' </summary>
    Public Sub Load_Blood_group()
        Try
            Dim conn As SqlClient.SqlConnection
            Dim cmd As SqlClient.SqlCommand
            Dim da As SqlClient.SqlDataAdapter
            Dim sql As String
            conn = MelriLio.conn.Get_Connection
            sql = "select blood_master_id, blood_en_name, blood_ar_name from hr_blood_master"
            cmd = New SqlClient.SqlCommand(sql, conn)
            cmd.CommandType = CommandType.Text
            Dim ds As DataSet = New DataSet
            da = New SqlClient.SqlDataAdapter(cmd)
            da.Fill(ds, "hr_blood_master")
            If Not IsNothing(conn) Then
                If conn.State = ConnectionState.Open Then
                    SqlClient.SqlConnection.ClearAllPools()
                    conn.Close()
                End If
                conn.Dispose()
            End If
            cmd.Dispose()
            cmbbloodgroup.DataSource = ds.Tables("hr_blood_master")
            If Selected_Language = "arabic" Then
                cmbbloodgroup.DisplayMember = "blood_ar_name"
            Else
                cmbbloodgroup.DisplayMember = "blood_en_name"
            End If
            cmbbloodgroup.ValueMember = "blood_master_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the marital status combo from hr_social_states_master, with the same close-then-bind
    ''' order as the other loaders.
    ''' </summary>
    Public Sub Load_Social_State()
        Try
            Dim conn As SqlClient.SqlConnection
            Dim cmd As SqlClient.SqlCommand
            Dim da As SqlClient.SqlDataAdapter
            Dim sql As String
            conn = MelriLio.conn.Get_Connection
            sql = "select social_state_id, social_state_en_name, social_state_ar_name from hr_social_states_master"
            cmd = New SqlClient.SqlCommand(sql, conn)
            cmd.CommandType = CommandType.Text
            Dim ds As DataSet = New DataSet
            da = New SqlClient.SqlDataAdapter(cmd)
            da.Fill(ds, "hr_social_states_master")
            If Not IsNothing(conn) Then
                If conn.State = ConnectionState.Open Then
                    SqlClient.SqlConnection.ClearAllPools()
                    conn.Close()
                End If
                conn.Dispose()
            End If
            cmd.Dispose()
            cmbsocialstate.DataSource = ds.Tables("hr_social_states_master")
            If Selected_Language = "arabic" Then
                cmbsocialstate.DisplayMember = "social_state_ar_name"
            Else
                cmbsocialstate.DisplayMember = "social_state_en_name"
            End If
            cmbsocialstate.ValueMember = "social_state_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the contact type combo; like the others, it is bound fresh on each call and does not
    ''' preserve an earlier selection.
    ''' </summary>
    Public Sub Load_Contacts_type()
        Try
            Dim conn As SqlClient.SqlConnection
            Dim cmd As SqlClient.SqlCommand
            Dim da As SqlClient.SqlDataAdapter
            Dim sql As String
            conn = MelriLio.conn.Get_Connection
            sql = "select contact_type_id, contact_type_en_name, contact_type_ar_name from hr_contact_type_master"
            cmd = New SqlClient.SqlCommand(sql, conn)
            cmd.CommandType = CommandType.Text
            Dim ds As DataSet = New DataSet
            da = New SqlClient.SqlDataAdapter(cmd)
            da.Fill(ds, "hr_contact_type_master")
            If Not IsNothing(conn) Then
                If conn.State = ConnectionState.Open Then
                    SqlClient.SqlConnection.ClearAllPools()
                    conn.Close()
                End If
                conn.Dispose()
            End If
            cmd.Dispose()
            cmbcontacttype.DataSource = ds.Tables("hr_contact_type_master")
            If Selected_Language = "arabic" Then
                cmbcontacttype.DisplayMember = "contact_type_ar_name"
            Else
                cmbcontacttype.DisplayMember = "contact_type_en_name"
            End If
            cmbcontacttype.ValueMember = "contact_type_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the gender combo from hr_gender_master; the id column becomes SelectedValue.
    ''' </summary>
    Public Sub Load_Genders()
        Try
            Dim conn As SqlClient.SqlConnection
            Dim cmd As SqlClient.SqlCommand
            Dim da As SqlClient.SqlDataAdapter
            Dim sql As String
            conn = MelriLio.conn.Get_Connection
            sql = "select gender_id, gender_en_name, gender_ar_name from hr_gender_master"
            cmd = New SqlClient.SqlCommand(sql, conn)
            cmd.CommandType = CommandType.Text
            Dim ds As DataSet = New DataSet
            da = New SqlClient.SqlDataAdapter(cmd)
            da.Fill(ds, "hr_gender_master")
            If Not IsNothing(conn) Then
                If conn.State = ConnectionState.Open Then
                    SqlClient.SqlConnection.ClearAllPools()
                    conn.Close()
                End If
                conn.Dispose()
            End If
            cmd.Dispose()
            cmbgender.DataSource = ds.Tables("hr_gender_master")
            If Selected_Language = "arabic" Then
                cmbgender.DisplayMember = "gender_ar_name"
            Else
                cmbgender.DisplayMember = "gender_en_name"
            End If
            cmbgender.ValueMember = "gender_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    Public Sub Load_Jos_departments(ByVal branch_id As Integer)

    End Sub
    ''' <summary>
    ''' Binds the position combo. The parent id column is fetched, but the combo shows a flat list
    ''' of id and name only.
    ''' </summary>
    Public Sub Load_hr_emp_position_master()
        Try
            Dim conn As SqlClient.SqlConnection
            Dim cmd As SqlClient.SqlCommand
            Dim da As SqlClient.SqlDataAdapter
            Dim sql As String
            conn = MelriLio.conn.Get_Connection
            sql = "select hr_emp_position_master_id, hr_emp_position_master_parent_id, hr_emp_position_master_en_name, hr_emp_position_master_ar_name  from hr_emp_position_master"
            cmd = New SqlClient.SqlCommand(sql, conn)
            cmd.CommandType = CommandType.Text
            Dim ds As DataSet = New DataSet
            da = New SqlClient.SqlDataAdapter(cmd)
            da.Fill(ds, "hr_emp_position_master")
            If Not IsNothing(conn) Then
                If conn.State = ConnectionState.Open Then
                    SqlClient.SqlConnection.ClearAllPools()
                    conn.Close()
                End If
                conn.Dispose()
            End If
            cmd.Dispose()
            cmb_position.DataSource = ds.Tables("hr_emp_position_master")
            If Selected_Language = "arabic" Then
                cmb_position.DisplayMember = "hr_emp_position_master_ar_name"
            Else
                cmb_position.DisplayMember = "hr_emp_position_master_en_name"
            End If
            cmb_position.ValueMember = "hr_emp_position_master_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the privilege-driven controls first and then fills every lookup list before the address
    ''' grid and the language setup run.
    ''' </summary>
    Private Sub frmemployee_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Returning early in the designer keeps the database calls from running when the form is
        ' opened at design time.
        If Me.DesignMode Then Exit Sub
        ' The value from the first returned row, with 0 as the IsNull fallback, becomes the
        ' Enabled flag, so a zero value blocks saving. This line is outside any Try, so an empty
        ' privilege result throws out of Load.
        btn_update_record.Enabled = IsNull(get_emp_privilage(Privilage_parameters.Allow_To_Create_Or_Modifiy_Empoyee_Information, Nothing)(0).Item("sys_privilage_value"), 0)
        ' The login group is shown only when the login-change privilege value is non-zero.
        grp_login.Visible = IsNull(get_emp_privilage(Privilage_parameters.Allow_To_Change_Employee_Login, Nothing)(0).Item("sys_privilage_value"), 0)
        Load_Genders()
        Load_Social_State()
        Load_Contacts_type()
        Load_religions()
        Load_Blood_group()
        ' Besides the companies, this also fills the branch combo through the change event
        ' described on the company loader.
        load_sys_company_master()
        Load_Nationality()
        Load_hr_emp_position_master()
        ' This must run before anything sets cmb_privilage_type.SelectedValue to 0, because that
        ' id exists only through the "None" row this loader adds.
        Load_sys_privilage_type_master()
        Fill_employee_address(0)
        Load_system_language()
    End Sub
    ''' <summary>
    ''' Returns the next attendance code as one more than the largest numeric att_code. For example,
    ''' stored codes "7" and "12" give 13. A plain string maximum would pick "7" instead, which is
    ''' why the SQL converts to int before taking MAX.
    ''' </summary>
    Public Function get_max_att_code() As String
        Try
            Dim conn As SqlClient.SqlConnection
            conn = MelriLio.conn.Get_Connection()
            Dim ds As New DataSet
            Dim sql As String
            ' ISNULL turns the MAX of an empty table into 0, so the first employee gets code 1.
            ' Any att_code that cannot convert to int makes the query fail.
            sql = "select (isnull(max(convert(int,att_code)),0)+1) as att_code from hr_employee_master"
            Dim cmd As _
                New SqlClient.SqlCommand(sql, conn)
            cmd.CommandType = CommandType.Text
            ' create data adapter
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            ' this will query your database and return the result to your datatable
            da.Fill(ds, "hr_employee_master")
            If Not IsNothing(conn) Then
                If conn.State = ConnectionState.Open Then
                    SqlClient.SqlConnection.ClearAllPools()
                    conn.Close()
                End If
                conn.Dispose()
            End If
            cmd.Dispose()
            If Not IsNothing(ds) AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
                ' The integer result is converted to String on return. On an exception the catch
                ' shows the error and the function returns Nothing.
                Return IsNull(ds.Tables(0).Rows(0).Item("att_code"), 1)
            Else
                Return 1
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Resets the form for a new record with fixed defaults: job level 1, overtime rate 1, working
    ''' hours 6, active checked, and ids 0. It then asks the database for the next employee code.
    ''' </summary>
    Public Sub Clear_new_employee()
        Try
            picfile.Image = Nothing
            txtfiledescr.Text = Nothing
            ' Together with current_address_id and current_language_id below, this clears the ids
            ' that tie the form to a saved record, so what is entered next is treated as new.
            current_file_id = Nothing
            txt_full_name.Text = ""
            txt_emp_code.Text = ""
            current_address_id = 0
            txt_contact_id.Text = 0
            current_language_id = 0
            txtbasicsalary.Text = Nothing
            txtcontactdetails.Text = Nothing
            txtcpr.Text = Nothing
            txtempid.Text = 0
            txt_short_name.Text = Nothing
            txtjoblevel.Text = 1
            txtovertimehour.Text = 1
            txtpassport.Text = Nothing
            txtworkinghour.Text = 6
            txtbankaccountcode.Text = Nothing
            txtbankname.Text = Nothing
            pcempphoto.Image = Nothing
            txt_login_id.Text = ""
            txt_login_pass.Text = ""
            ' Selecting 0 relies on the "None" row added by Load_sys_privilage_type_master.
            cmb_privilage_type.SelectedValue = 0
            txt_emp_code.Text = ""
            chk_active.Checked = True
            ' Unbinding the grid empties the address list shown for the previous employee.
            dgaddress.DataSource = Nothing
            ' The code is filled last, so the blanking of txt_emp_code above does not survive. If
            ' get_max_att_code fails, the box ends up empty.
            txt_emp_code.Text = get_max_att_code()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    ''' <summary>
    ''' The short name is the only field checked, and only against the empty string. A name made
    ''' only of spaces passes, as do an empty full name and an empty code.
    ''' </summary>
    Public Function Valid() As Boolean
        If txt_short_name.Text = "" Then
            MsgBox("please,enter employee name !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Return False
        End If
        Return True
    End Function

End Class
