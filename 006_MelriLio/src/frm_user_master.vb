' Maintains one employee's name, branch, position, default language and login record through SQL
' Server stored procedures. On load it fills the lookup combos; the company combo's change event
' then reloads the branch combo. Load_employee_data reads one employee into the controls and keeps
' the result in dst_emp. Save_Main_data writes the master row first and stores the returned id in
' txtempid; save_login_data then uses that id. txtempid holds the current record's id for
' navigation, and 0 there marks a new, unsaved employee.
Imports System.Data.SqlClient

Public Class frm_user_master

    ''' <summary>
    ''' These three ids are only ever reset to Nothing, which is zero for Int32, by
    ''' Clear_new_employee; no method shown here reads them.
    ''' </summary>
    Dim current_address_id As Int32
    Dim current_language_id As Int32
    Dim current_file_id As Int32
    ''' <summary>
    ''' Replaced on every Load_employee_data call, so it always reflects the most recently loaded
    ''' employee, with its tables renamed emp, photo and login.
    ''' </summary>
    Dim dst_emp As New DataSet

    ''' <summary>
    ''' Loads every privilege type and adds a local "None" row with id 0, so that SelectedValue = 0
    ''' here, in Clear_new_employee and for employees without a privilege has a matching entry.
    ''' </summary>
    Sub Load_sys_privilage_type_master()
        Try
            Dim cnn As SqlConnection = conn.Get_Connection
            Dim sSQL As String = "select *  from sys_privilage_type_master"
            Dim cmd As New SqlCommand(sSQL, cnn)
            cmd.CommandType = CommandType.Text
            Dim dst As New DataSet
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dst, "sys_privilage_type_master")
            ' Fill only closes a connection it opened itself, so a connection handed back already
            ' open is closed here; ClearAllPools empties every pool in the process, not just this
            ' connection's.
            If Not IsNothing(cnn) Then
                If cnn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    cnn.Close()
                End If
                cnn.Dispose()
            End If

            cmd.Dispose()
            ' The row is added to the disconnected DataSet after the database work is done, so it
            ' never reaches the table; AcceptChanges just marks it unchanged.
            Dim row As DataRow = dst.Tables(0).Rows.Add()
            row("sys_privilage_type_id") = 0
            row("sys_privilage_type_name") = "None"
            dst.AcceptChanges()
            cmb_privilage_type.DataSource = dst.Tables("sys_privilage_type_master")
            If Selected_Language = "Arabic" Then
                cmb_privilage_type.DisplayMember = "sys_privilage_type_name"
            Else
                cmb_privilage_type.DisplayMember = "sys_privilage_type_name"
            End If
            cmb_privilage_type.ValueMember = "sys_privilage_type_id"
            cmb_privilage_type.SelectedValue = 0

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns all positions with parent ids, but the combo only uses the id and one of the two
    ''' name columns.
    ''' </summary>
    Sub Load_hr_emp_position_master()
        Try
            Dim cnn As SqlConnection = conn.Get_Connection
            Dim sSQL As String = "select hr_emp_position_master_id, hr_emp_position_master_parent_id, hr_emp_position_master_en_name, hr_emp_position_master_ar_name  from hr_emp_position_master"
            Dim cmd As New SqlCommand(sSQL, cnn)
            cmd.CommandType = CommandType.Text
            Dim dst As New DataSet
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dst, "hr_emp_position_master")
            If Not IsNothing(cnn) Then
                If cnn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    cnn.Close()
                End If
                cnn.Dispose()
            End If
            cmd.Dispose()
            cmb_position.DataSource = dst.Tables("hr_emp_position_master")
            ' The comparison is case-sensitive under default VB string comparison, so only the
            ' exact value "arabic" selects the Arabic name column.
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
    ''' Setting DataSource raises the combo's SelectedValueChanged and ValueMemberChanged events, so
    ''' binding this list also triggers the branch reload in
    ''' cmb_company_master_SelectedValueChanged.
    ''' </summary>
    Function load_sys_company_master()
        Try

            Dim cnn As SqlConnection = conn.Get_Connection
            Dim sSQL As String = "load_sys_company_master"
            Dim cmd As New SqlCommand(sSQL, cnn)
            cmd.CommandType = CommandType.StoredProcedure

            Dim da As New SqlDataAdapter(cmd)
            Dim dst As New DataSet
            da.Fill(dst, "load_sys_company_master")
            If Not IsNothing(cnn) Then
                If cnn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    cnn.Close()
                End If
                cnn.Dispose()
            End If
            cmd.Dispose()

            Me.cmb_company_master.DataSource = dst.Tables("load_sys_company_master")
            If Selected_Language = "arabic" Then
                Me.cmb_company_master.DisplayMember = "company_master_ar_name"
            Else
                Me.cmb_company_master.DisplayMember = "company_master_en_name"
            End If

            Me.cmb_company_master.ValueMember = "company_master_id"

            ' Selecting the first company when any exist makes the branch combo show that
            ' company's branches straight after loading.
            If dst.Tables.Count > 0 Then
                If dst.Tables(0).Rows.Count > 0 Then
                    Me.cmb_company_master.SelectedIndex = 0
                End If
            End If


        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' During binding, SelectedValue can be a DataRowView before ValueMember is set, so the
    ''' IsNumeric guard lets only a real company id reach the branch query.
    ''' </summary>
    Private Sub cmb_company_master_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_company_master.SelectedValueChanged, cmb_company_master.ValueMemberChanged
        If IsNumeric(cmb_company_master.SelectedValue) Then
            load_sys_company_branches_list(cmb_company_master.SelectedValue)
        End If
    End Sub

    Sub load_sys_company_branches_list(company_master_id As Integer)
        Try

            Dim dst As New DataSet
            Dim cnn As SqlConnection = conn.Get_Connection
            Dim sSQL As String = "load_sys_branch_master"
            Dim cmd As New SqlCommand(sSQL, cnn)
            cmd.CommandType = CommandType.StoredProcedure
            With cmd.Parameters
                .Add("@company_master_id", company_master_id)
            End With
            Dim da As New SqlDataAdapter(cmd)

            da.Fill(dst, "load_sys_branch_master")
            If Not IsNothing(cnn) Then
                If cnn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    cnn.Close()
                End If
                cnn.Dispose()
            End If
            cmd.Dispose()

            Me.cmb_branch_master.DataSource = dst.Tables("load_sys_branch_master")
            If Selected_Language = "arabic" Then
                Me.cmb_branch_master.DisplayMember = "branch_master_ar_name"
            Else
                Me.cmb_branch_master.DisplayMember = "branch_master_en_name"
            End If

            Me.cmb_branch_master.ValueMember = "branch_master_id"

            If dst.Tables.Count > 0 Then
                If dst.Tables(0).Rows.Count > 0 Then
                    ' Asks for branch id 0 rather than a position; callers such as the Load
                    ' handler and Clear_new_employee set the real branch afterwards.
                    Me.cmb_branch_master.SelectedValue = 0
                End If
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Sub Load_Jos_departments(branch_id As Int32)
    End Sub

    Private Sub frm_user_master_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Not Me.DesignMode Then
            ' The update button is enabled from the sys_privilage_value of the first row
            ' get_emp_privilage returns for the create-or-modify-employee right, with 0 given to
            ' IsNull as its fallback.
            Me.btn_update_record.Enabled = IsNull(get_emp_privilage(Privilage_parameters.Allow_To_Create_Or_Modifiy_Empoyee_Information, Nothing)(0).Item("sys_privilage_value"), 0)
            ' Companies load first so the branch list exists before cmb_branch_master is set to
            ' the global branch_master_id below.
            load_sys_company_master()
            Load_sys_privilage_type_master()
            Load_system_language()
            Load_hr_emp_position_master()

            cmb_branch_master.SelectedValue = branch_master_id
            ' Index 1 picks the second language row in query order, not a particular language id.
            cmb_system_language.SelectedIndex = 1
        End If
    End Sub

    Sub Load_system_language()
        Try
            Dim cnn As SqlConnection = conn.Get_Connection
            Dim sSQL As String = "select language_master_id,language_en_name, language_ar_name from hr_language_master"
            Dim cmd As New SqlCommand(sSQL, cnn)
            cmd.CommandType = CommandType.Text
            Dim dst As New DataSet
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dst, "hr_language_master")
            If Not IsNothing(cnn) Then
                If cnn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    cnn.Close()
                End If
                cnn.Dispose()
            End If
            cmd.Dispose()
            cmb_system_language.DataSource = dst.Tables("hr_language_master")
            If Selected_Language = "arabic" Then
                cmb_system_language.DisplayMember = "language_ar_name"
            Else
                cmb_system_language.DisplayMember = "language_en_name"
            End If
            cmb_system_language.ValueMember = "language_master_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Sub Clear_new_employee()
        Try
            current_file_id = Nothing
            Me.txt_full_name.Text = ""
            current_address_id = Nothing
            current_language_id = Nothing
            txtempid.Text = 0
            txt_login_id.Text = ""
            txt_login_pass.Text = ""
            cmb_privilage_type.SelectedValue = 0
            cmb_company_master.SelectedValue = company_master_id
            cmb_branch_master.SelectedValue = branch_master_id
            ' Throws when the position list is empty; the Catch then shows the exception, and the
            ' fields after this line have already been reset.
            cmb_position.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The full name is the only required field; every other value Save_Main_data sends has a
    ''' default or comes from a combo.
    ''' </summary>
    Public Function Valid() As Boolean
        If txt_full_name.Text = "" Then
            MsgBox("please,enter employee name !")
            Return False
        End If
        Return True
    End Function

    Function Save_Main_data(Optional ByVal show_msg As Boolean = False) As Boolean
        Try
            If Valid() Then
                If IsNull(txtempid.Text, 0) = 0 Then
                End If
                Using cnn As SqlConnection = conn.Get_Connection
                Dim sSQL As String = "update_hr_employee_master"
                Dim cmd As New SqlCommand(sSQL, cnn)
                cmd.CommandType = CommandType.StoredProcedure
                ' @emp_id is input-output: the form's id goes in (0 for a new employee) and the
                ' procedure's value comes back. For example, "0" in txtempid might come back as
                ' 57, which becomes the id for the login save and the reload.
                cmd.Parameters.Add("@emp_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
                cmd.Parameters("@emp_id").Value = IsNull(txtempid.Text, 0)
                ' @emp_name and @emp_full_name both take the full name text; the remaining
                ' personal, banking and job fields are sent as the fixed string "0".
                cmd.Parameters.Add("@emp_name", IsNull(txt_full_name.Text, ""))
                cmd.Parameters.Add("@emp_cpr_no", "0")
                cmd.Parameters.Add("@emp_passport_no", "0")
                cmd.Parameters.Add("@emp_gender_id", "0")
                ' The birth and join dates are both the current time, formatted with the global
                ' date_frmt.
                cmd.Parameters.Add("@emp_birth_date", Format(Now, date_frmt))
                cmd.Parameters.Add("@emp_social_state_id", "0")
                cmd.Parameters.Add("@emp_join_date", Format(Now, date_frmt))
                cmd.Parameters.Add("@emp_nationality_id", "0")
                cmd.Parameters.Add("@blood_master_id", "0")
                cmd.Parameters.Add("@emp_religion_id", "0")
                cmd.Parameters.Add("@emp_account_id", "0")
                cmd.Parameters.Add("@emp_bank_name", "0")
                cmd.Parameters.Add("@emp_bank_account_no", "0")
                cmd.Parameters.Add("@emp_job_id", "0")
                cmd.Parameters.Add("@emp_current_job_level", "0")
                cmd.Parameters.Add("@basic_salary", "0")
                cmd.Parameters.Add("@emp_branch_id", cmb_branch_master.SelectedValue)
                cmd.Parameters.Add("@hr_emp_position_master_id", cmb_position.SelectedValue)
                cmd.Parameters.Add("@att_code", "0")
                cmd.Parameters.Add("@visa_type", "0")
                cmd.Parameters.Add("@emp_full_name", txt_full_name.Text)
                cmd.Parameters.Add("@active", 1)
                cmd.Parameters.Add("@default_language_master_id", cmb_system_language.SelectedValue)
                cmd.ExecuteNonQuery()
                If Not IsNothing(cnn) Then
                    If cnn.State = ConnectionState.Open Then
                        SqlConnection.ClearAllPools()
                        cnn.Close()
                    End If
                    cnn.Dispose()
                End If
                cmd.Dispose()
                ' This is where the id written back by the procedure becomes the form's current
                ' id, before the login data is saved.
                txtempid.Text = cmd.Parameters("@emp_id").Value
                End Using
                Save_employee_photo()
                ' Runs only after the master row is saved and the id is known. This method
                ' rethrows its errors, so a failure here reaches the Catch below and skips the
                ' success message, although the master row is already written.
                save_login_data()
                If IsNull(txtempid.Text, 0) <> 0 Then
                End If
                MsgBox("Updated successfully")
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Function

    ''' <summary>
    ''' Writes the login id, the password passed through get_numeric_value, and the privilege type
    ''' for the employee whose id is currently in txtempid, so it depends on Save_Main_data having
    ''' set that id first.
    ''' </summary>
    Sub save_login_data()
        Try
            Dim cnn As SqlConnection = conn.Get_Connection
            Dim sSQL As String = "update_hr_emp_login_data"
            Dim cmd As New SqlCommand(sSQL, cnn)
            With cmd
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add("@emp_id", txtempid.Text)
                .Parameters.Add("@login_id", IsNull(txt_login_id.Text, ""))
                .Parameters.Add("@password", get_numeric_value(IsNull(txt_login_pass.Text, "")))
                .Parameters.Add("@sys_privilage_type_id", IsNull(cmb_privilage_type.SelectedValue, ""))
            End With
            cmd.ExecuteNonQuery()
            If Not IsNothing(cnn) Then
                If cnn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    cnn.Close()
                End If
                cnn.Dispose()
            End If
            cmd.Dispose()
        Catch ex As Exception
            ' Rethrowing sends the error to Save_Main_data's handler, which reports it instead of
            ' showing the success message.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' The stored procedure is expected to return three result sets. Fill names them
    ''' hr_employee_master, hr_employee_master1 and hr_employee_master2, and they are renamed by
    ''' position below; with fewer sets, Tables(1) or Tables(2) throws and the Catch shows the
    ''' error.
    ''' </summary>
    Sub Load_employee_data(emp_id As Int32)
        Try
            Dim cnn As SqlConnection = conn.Get_Connection
            dst_emp = New DataSet
            Dim sSQL As String = "load_hr_employee_master"
            Dim cmd As New SqlCommand(sSQL, cnn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@emp_id", emp_id)
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dst_emp, "hr_employee_master")
            If Not IsNothing(cnn) Then
                If cnn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    cnn.Close()
                End If
                cnn.Dispose()
            End If
            cmd.Dispose()
            dst_emp.Tables(0).TableName = "emp"
            dst_emp.Tables(1).TableName = "photo"
            dst_emp.Tables(2).TableName = "login"
            dst_emp.AcceptChanges()
            Dim row As DataRow
            If dst_emp.Tables(0).Rows.Count > 0 Then
                row = dst_emp.Tables(0).Rows(0)
                ' txtempid is set only when the employee exists. Otherwise Clear_new_employee sets
                ' it to 0, so after stepping past the last id, Next loads 1 on its next click.
                txtempid.Text = emp_id
                txt_full_name.Text = IsNull(row("emp_full_name"), "")
                cmb_branch_master.SelectedValue = IsNull(row("emp_branch_id"), 0)
                cmb_position.SelectedValue = IsNull(row("hr_emp_position_master_id"), 0)
                txt_full_name.Text = IsNull(row("emp_full_name"), "")
                ' An employee without a stored language gets id 2, which only works if a language
                ' row with that id exists.
                cmb_system_language.SelectedValue = IsNull(row("default_language_master_id"), 2)
            Else
                txtempid.Text = 0
                Clear_new_employee()
            End If

            If dst_emp.Tables(1).Rows.Count > 0 Then
                row = dst_emp.Tables(1).Rows(0)

            End If
            ' Login fields are set only when a login row exists; the caller's earlier
            ' Clear_new_employee leaves them empty otherwise.
            If dst_emp.Tables("login").Rows.Count > 0 Then

                txt_login_id.Text = IsNull(dst_emp.Tables("login").Rows(0).Item("login_id"), "")
                txt_login_pass.Text = IsNull(dst_emp.Tables("login").Rows(0).Item("password"), "")
                ' Assigned without IsNull, so a stored NULL privilege goes straight to
                ' SelectedValue.
                cmb_privilage_type.SelectedValue = dst_emp.Tables("login").Rows(0).Item("sys_privilage_type_id")
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' The four parameters are untyped and passed to the stored procedure unchanged, so their SQL
    ''' types are inferred from whatever runtime values the caller supplies.
    ''' </summary>
    Sub update_hr_employee_pos_discount(emp_id, disc_amt, disc_per, max_amt)
        Try
            Dim cnn As SqlConnection = conn.Get_Connection
            Dim sSQL As String = "update_hr_employee_pos_discount"
            Dim cmd As New SqlCommand(sSQL, cnn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@emp_id", emp_id)
            cmd.Parameters.Add("@disc_amt", disc_amt)
            cmd.Parameters.Add("@disc_per", disc_per)
            cmd.Parameters.Add("@max_amt", max_amt)
            cmd.ExecuteNonQuery()
            If Not IsNothing(cnn) Then
                If cnn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    cnn.Close()
                End If
                cnn.Dispose()
            End If
            cmd.Dispose()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Sub Save_employee_photo()
    End Sub

    Private Sub cmbbranches_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_branch_master.SelectedValueChanged
        ' Resume Next hides errors such as a DataRowView SelectedValue during rebinding failing to
        ' convert to Int32.
        On Error Resume Next
        Load_Jos_departments(cmb_branch_master.SelectedValue)

    End Sub

 
    Private Sub frm_user_master_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' Forces an immediate repaint after each resize step, at the end of a resize and after a
        ' style change, rather than waiting for normal invalidation.
        Me.Refresh()
    End Sub

    Private Sub frm_user_master_ResizeEnd(sender As Object, e As EventArgs) Handles MyBase.ResizeEnd
        Me.Refresh()
    End Sub

 

    Private Sub frm_user_master_StyleChanged(sender As Object, e As EventArgs) Handles MyBase.StyleChanged
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Decodes image bytes into a new Bitmap copied from the one read from the stream. GDI+ needs a
    ''' stream-based Bitmap's stream to stay open, so the copy remains valid after both Using blocks
    ''' dispose. An empty array gives Nothing.
    ''' </summary>
    Function Load_Pic(b() As Byte) As Image
        Try
            If Not IsDBNull(b) Then
                If b.Length > 0 Then
                    Using mstream As New System.IO.MemoryStream(b, True)
                        mstream.Write(b, 0, b.Length)
                        mstream.Position = 0
                        Using inner As New Bitmap(mstream)
                            Load_Pic = New Bitmap(inner)
                        End Using
                    End Using
                Else
                    Load_Pic = Nothing
                End If
            Else
                Load_Pic = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Function

    Private Sub btn_clear_record_Click(sender As Object, e As EventArgs) Handles btn_clear_record.Click
        Clear_new_employee()
    End Sub

    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click
        ' Reloading with the id the save wrote back shows the record as it is now stored. If the
        ' save failed, it reloads whatever id txtempid still holds.
        Save_Main_data()
        Load_employee_data(txtempid.Text)
    End Sub

    Private Sub btn_find_record_Click(sender As Object, e As EventArgs) Handles btn_find_record.Click
        Dim find_pop = New pop_find
        find_pop.Find("select emp_id,emp_name  ", "hr_employee_master", "", "", 0, {"emp_name:Employee Name", "emp_id:ID"})
        If find_pop.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Not IsNothing(find_pop.DataGridRow) Then
                ' Only a numeric emp_id from the chosen row is loaded; any other value shows a
                ' prompt and leaves the form as it was.
                If IsNumeric(find_pop.DataGridRow.Cells("emp_id").Value) Then
                    Clear_new_employee()
                    txtempid.Text = find_pop.DataGridRow.Cells("emp_id").Value
                    Load_employee_data(find_pop.DataGridRow.Cells("emp_id").Value)
                Else
                    MsgBox("Please,select employee")
                End If
            End If
        End If
    End Sub

    Private Sub btn_first_record_Click(sender As Object, e As EventArgs) Handles btn_first_record.Click
        Clear_new_employee()
        ' Id 1 is treated as the first record; if no employee has id 1, Load_employee_data leaves
        ' the form cleared with id 0.
        Load_employee_data(1)
    End Sub

    Private Sub btn_prvious_Click(sender As Object, e As EventArgs) Handles btn_prvious.Click
        ' The id is read before Clear_new_employee resets txtempid to 0.
        Dim new_val As Object = txtempid.Text
        Clear_new_employee()
        If IsNumeric(new_val) Then
            ' Ids step down by one without checking for gaps: 5 loads 4, 0 stays at 0, and
            ' non-numeric text loads 1. A missing id leaves the form cleared.
            If new_val = 0 Then
                new_val = 0
            Else
                new_val = new_val - 1
            End If
        Else
            new_val = 1
        End If
        Load_employee_data(new_val)
    End Sub

    Private Sub btn_next_Click(sender As Object, e As EventArgs) Handles btn_next.Click
        Dim new_val As Object = txtempid.Text
        Clear_new_employee()
        If IsNumeric(new_val) Then
            ' Steps up by one: 5 loads 6. If 6 does not exist, the form is cleared and txtempid
            ' becomes 0, so the next click loads 1.
            new_val = new_val + 1
        Else
            new_val = 1
        End If
        Load_employee_data(new_val)
    End Sub

    ''' <summary>
    ''' Returns the highest emp_id. An empty table gives a NULL maximum, which IsNull turns into 0;
    ''' btn_last_Click then loads id 0.
    ''' </summary>
    Function get_last_emp_id() As Int32
        Try
            Dim cnn As SqlConnection = conn.Get_Connection
            Dim dst As New DataSet
            Dim cmd As New SqlCommand("select max(emp_id) as counter from  hr_employee_master", cnn)
            cmd.CommandType = CommandType.Text
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dst, "hr_employee_master")
            If Not IsNothing(cnn) Then
                If cnn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    cnn.Close()
                End If
                cnn.Dispose()
            End If
            cmd.Dispose()
            Dim counter As Int32 = 0
            If dst.Tables.Count > 0 Then
                If dst.Tables(0).Rows.Count > 0 Then
                    counter = IsNull(dst.Tables(0).Rows(0).Item("counter"), 0)
                End If
            End If
            Return counter
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Function

    Private Sub btn_last_Click(sender As Object, e As EventArgs) Handles btn_last.Click
        Clear_new_employee()
        ' Jumps to the highest id rather than the last row in any display order.
        Load_employee_data(get_last_emp_id())
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' Closes only this form.
        Me.Close()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Keyboard_Show()
    End Sub

    Private Sub ToolStripButton4_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Display_Desktop()
    End Sub

    Private Sub ToolStrip1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStrip1.MouseMove, GroupBox1.MouseMove, Me.MouseMove
        ' While the left button is held on the toolstrip, group box or form, mouse capture is
        ' released and a constructed message is passed to the form's own WndProc, so the
        ' borderless window can be dragged from those areas.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            sender.capture = False
            Dim m As Message = Message.Create(Me.Handle, &HA1, New IntPtr(2), New IntPtr(2))
            Me.WndProc(m)
        End If
    End Sub
End Class
