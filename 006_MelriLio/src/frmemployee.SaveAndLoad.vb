' Saves and loads one employee record for the employee form and fills its detail grids, using
' stored procedures or parameterized SQL on connections from conn.Get_Connection. Save_Main_data
' validates the input and writes the master row with emp_id as an in-out parameter. It copies the
' returned id into txtempid and then calls Save_employee_photo and save_login_data, which both
' send txtempid.Text and so must run after it. Load_employee_data reads three result sets into the
' form-level dst_emp and copies them into the controls. Every command path except the photo delete
' empties all connection pools before closing its connection.
Imports System.Data.SqlClient

Partial Public Class frmemployee
    Inherits myform

    ''' <summary>
    ''' Returns True only when validation passes and the master, photo and login writes all finish.
    ''' It returns False on failed validation or on any exception, including those rethrown by the
    ''' photo and login saves, which the catch shows to the user. A failure after the master write
    ''' leaves that row saved, and txtempid keeps the id the procedure returned.
    ''' </summary>
    Public Function Save_Main_data(Optional show_msg As Boolean = False) As Boolean
        Try
            ' Assigning the function name sets the return value, so starting at False makes both
            ' the early exit and the catch path report failure.
            Save_Main_data = False
            If Valid() = False Then Exit Function

            ' An id of 0 marks a new employee. The creation log is written before the save, so its
            ' text carries the id the box holds at that moment, not the one the procedure assigns.
            If IsNull(txtempid.Text, 0) = 0 Then
                conn.insert_log("Creating New Employee Information\ " & txt_emp_code.Text & " And Employee ID \ " & txtempid.Text, login_emp_id)
            End If

            ' Nothing in this method opens the connection, and ExecuteNonQuery throws on a closed
            ' one, so Get_Connection has to return it already open.
            Using cnn As SqlConnection = conn.Get_Connection
            Dim sql As String = "update_hr_employee_master"
            Dim cmd As New SqlClient.SqlCommand(sql, cnn)
            cmd.CommandType = CommandType.StoredProcedure

            ' emp_id goes in as the current id (0 for a new employee) and comes back from the
            ' procedure, which is how a new employee gets the id it was given.
            cmd.Parameters.Add("@emp_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            cmd.Parameters.Item("@emp_id").Value = IsNull(txtempid.Text, 0)
            cmd.Parameters.Add("@emp_name", IsNull(txt_short_name.Text, ""))
            cmd.Parameters.Add("@emp_cpr_no", IsNull(txtcpr.Text, 0))
            cmd.Parameters.Add("@emp_passport_no", IsNull(txtpassport.Text, 0))
            cmd.Parameters.Add("@emp_gender_id", cmbgender.SelectedValue)
            ' Dates are sent as strings in date_frmt, so the server's reading of that format
            ' decides the stored date.
            cmd.Parameters.Add("@emp_birth_date", Format(dtbirthdate.Value, date_frmt))
            cmd.Parameters.Add("@emp_social_state_id", cmbsocialstate.SelectedValue)
            cmd.Parameters.Add("@emp_join_date", Format(dtjoindate.Value, date_frmt))
            cmd.Parameters.Add("@emp_nationality_id", cmbnationality.SelectedValue)
            cmd.Parameters.Add("@blood_master_id", cmbbloodgroup.SelectedValue)
            cmd.Parameters.Add("@emp_religion_id", cmbreligion.SelectedValue)
            ' The account id is sent as an empty string on every save; no control supplies it.
            cmd.Parameters.Add("@emp_account_id", "")
            cmd.Parameters.Add("@emp_bank_name", IsNull(txtbankname.Text, ""))
            cmd.Parameters.Add("@emp_bank_account_no", IsNull(txtbankaccountcode.Text, 0))
            cmd.Parameters.Add("@emp_job_id", cmbjobs.SelectedValue)
            cmd.Parameters.Add("@emp_current_job_level", IsNull(txtjoblevel.Text, ""))
            cmd.Parameters.Add("@basic_salary", IsNull(txtbasicsalary.Text, ""))
            cmd.Parameters.Add("@emp_branch_id", cmb_branch_master.SelectedValue)
            cmd.Parameters.Add("@hr_emp_position_master_id", cmb_position.SelectedValue)
            cmd.Parameters.Add("@att_code", txt_emp_code.Text)
            cmd.Parameters.Add("@visa_type", cmb_visa_type.Text)
            cmd.Parameters.Add("@emp_full_name", txt_full_name.Text)
            cmd.Parameters.Add("@active", chk_active.Checked)
            cmd.Parameters.Add("@default_language_master_id", cmb_system_language.SelectedValue)
            cmd.ExecuteNonQuery()
            If Not IsNothing(cnn) Then
                If cnn.State = ConnectionState.Open Then
                    ' ClearAllPools empties every connection pool in the process, not only this
                    ' connection's, so the next Get_Connection anywhere opens a fresh physical
                    ' connection.
                    SqlConnection.ClearAllPools()
                    cnn.Close()
                End If
                ' Disposing here and again at End Using does no harm, because a second Dispose on
                ' a SqlConnection has no effect.
                cnn.Dispose()
            End If
            cmd.Dispose()
            ' The value the procedure wrote back replaces the text box, for example 0 becomes the
            ' new id such as 57, and both saves that follow read that box.
            txtempid.Text = cmd.Parameters.Item("@emp_id").Value
            ' The photo is saved before the login, and each rethrows its errors. A failure skips
            ' the update log and the success message and lands in the catch with the master row
            ' already written.
            Save_employee_photo()
            save_login_data()

            ' After a successful write the id is normally nonzero, so a new employee gets both the
            ' creation log above and this update log.
            If IsNull(txtempid.Text, 0) <> 0 Then
                conn.insert_log("Update Employee Information\ Att Code Is\ " & txt_emp_code.Text & " And Employee ID \ " & txtempid.Text, login_emp_id)
            End If
            ' The confirmation appears on every successful save.
            MsgBox("Updated successfully", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Save_Main_data = True
            End Using

        Catch ex As Exception
            ' The exception is shown to the user and not rethrown, so callers see only the False
            ' result.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function

    ''' <summary>
    ''' Writes the login id, password and privilege type for the employee in txtempid. Callers must
    ''' run it after the master save has set that id. Errors are rethrown so that Save_Main_data
    ''' reports them.
    ''' </summary>
    Public Sub save_login_data()
        Try

            Using cnn As SqlConnection = conn.Get_Connection
            Dim sql As String = "update_hr_emp_login_data"
            Dim cmd As New SqlClient.SqlCommand(sql, cnn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@emp_id", txtempid.Text)
            cmd.Parameters.Add("@login_id", IsNull(txt_login_id.Text, ""))
            cmd.Parameters.Add("@password", get_numeric_value(IsNull(txt_login_pass.Text, "")))
            cmd.Parameters.Add("@sys_privilage_type_id", IsNull(cmb_privilage_type.SelectedValue, ""))
            cmd.ExecuteNonQuery()
            If Not IsNothing(cnn) Then
                If cnn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    cnn.Close()
                End If
                cnn.Dispose()
            End If
            cmd.Dispose()
            End Using

        Catch ex As Exception
            ' Throw with no argument keeps the original stack trace and passes the error to the
            ' caller's catch.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Fills the form from one procedure that returns three result sets. Given the source name
    ''' hr_employee_master, the adapter names them hr_employee_master, hr_employee_master1 and
    ''' hr_employee_master2, and they are then renamed by position. Errors are shown in a message
    ''' box and not thrown.
    ''' </summary>
    Public Sub Load_employee_data(ByVal emp_id As Integer)
        Try
            TabControl1.SelectTab(0)
            Using cnn As SqlConnection = conn.Get_Connection
            ' dst_emp is form-level and replaced on every call, so rows from the previous employee
            ' are dropped.
            dst_emp = New DataSet
            Dim sql As String = "load_hr_employee_master"
            Dim cmd As New SqlClient.SqlCommand(sql, cnn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@emp_id", emp_id)
            ' Fill opens the connection itself when it is closed and leaves an already open one
            ' open.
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
            End Using
            ' Renaming relies on result-set order: emp first, photo second, login third. If a set
            ' is missing, Tables(1) or Tables(2) throws, and the catch shows the error.
            dst_emp.Tables(0).TableName = "emp"
            dst_emp.Tables(1).TableName = "photo"
            dst_emp.Tables(2).TableName = "login"

            ' Marks every loaded row as unchanged, so the DataSet starts with no pending changes.
            dst_emp.AcceptChanges()

            ' Only the first row is read. An id with no row resets the form to a new employee.
            If dst_emp.Tables(0).Rows.Count > 0 Then
                With dst_emp.Tables(0).Rows(0)

                    ' The id text comes from the argument, not from the row.
                    txtempid.Text = emp_id
                    txt_short_name.Text = IsNull(.Item("emp_name"), "")

                    txt_full_name.Text = IsNull(.Item("emp_full_name"), "")
                    txtcpr.Text = IsNull(.Item("emp_cpr_no"), "")
                    txtpassport.Text = IsNull(.Item("emp_passport_no"), "")
                    cmbgender.SelectedValue = IsNull(.Item("emp_gender_id"), 0)

                    ' A null date falls back to the current time as text, which is converted back
                    ' to a Date when assigned.
                    dtbirthdate.Value = IsNull(.Item("emp_birth_date"), Now.ToString)

                    cmbsocialstate.SelectedValue = IsNull(.Item("emp_social_state_id"), 0)
                    dtjoindate.Value = IsNull(.Item("emp_join_date"), Now.ToString)
                    cmbnationality.SelectedValue = IsNull(.Item("emp_nationality_id"), 0)
                    cmbbloodgroup.SelectedValue = IsNull(.Item("blood_master_id"), 0)
                    cmbreligion.SelectedValue = .Item("emp_religion_id")
                    txtbankname.Text = IsNull(.Item("emp_bank_name"), "")
                    txtbankaccountcode.Text = IsNull(.Item("emp_bank_account_no"), "")
                    cmbjobs.SelectedValue = IsNull(.Item("emp_job_id"), 0)
                    txtjoblevel.Text = IsNull(.Item("emp_current_job_level"), "")
                    txtbasicsalary.Text = IsNull(.Item("basic_salary"), 0)
                    cmb_branch_master.SelectedValue = IsNull(.Item("emp_branch_id"), 0)
                    cmb_position.SelectedValue = IsNull(.Item("hr_emp_position_master_id"), 0)
                    txt_emp_code.Text = IsNull(.Item("att_code"), "")
                    cmb_visa_type.Text = IsNull(.Item("visa_type"), "")

                    txt_full_name.Text = IsNull(.Item("emp_full_name"), "")
                    ' A null flag becomes 0, which converts to False, so missing data shows the
                    ' employee as inactive.
                    chk_active.Checked = IsNull(.Item("active"), 0)
                    cmb_system_language.SelectedValue = IsNull(.Item("default_language_master_id"), 2)
                End With
            Else
                ' With no employee row the id becomes 0 and both clear routines run. The photo and
                ' login blocks below still run on whatever rows those sets hold.
                txtempid.Text = 0
                Clear_new_employee()
                Clear_new_file()
            End If

            ' With no photo row the picture box keeps its current image; a row whose img is null
            ' clears it.
            If dst_emp.Tables(1).Rows.Count > 0 Then
                With dst_emp.Tables(1).Rows(0)
                    If Not IsDBNull(.Item("img")) Then
                        pcempphoto.Image = Load_Pic(.Item("img"))
                    Else
                        pcempphoto.Image = Nothing
                    End If
                End With

            End If

            ' Looked up by name, which works because the third table was renamed to login above.
            ' With no login row, the login fields keep their current values.
            If dst_emp.Tables("login").Rows.Count > 0 Then

                txt_login_id.Text = IsNull(dst_emp.Tables("login").Rows(0).Item("login_id"), "")
                txt_login_pass.Text = IsNull(dst_emp.Tables("login").Rows(0).Item("password"), "")
                cmb_privilage_type.SelectedValue = dst_emp.Tables("login").Rows(0).Item("sys_privilage_type_id")

            End If


        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' The parameters are untyped, so each value is passed as Object and its runtime type decides
    ''' the SQL parameter type. Errors are shown and not rethrown, so the caller cannot tell that a
    ''' write failed.
    ''' </summary>
    Public Sub update_hr_employee_pos_discount(emp_id, disc_amt, disc_per, max_amt)
        Try
            Using cnn As SqlConnection = conn.Get_Connection
            Dim sql As String = "update_hr_employee_pos_discount"
            Dim cmd As New SqlClient.SqlCommand(sql, cnn)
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
            End Using

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Keeps the stored photo in step with the picture box. An image is re-encoded and written
    ''' through update_hr_employee_photos, while an empty box deletes the employee's photo rows, so
    ''' removing a photo reaches the database only on the next save. Errors are rethrown to the
    ''' caller.
    ''' </summary>
    Public Sub Save_employee_photo()
        Try

            If Not IsNothing(pcempphoto.Image) Then
                Dim arr As New System.IO.MemoryStream
                ' The image is re-encoded as PNG whatever format it was loaded in, so the stored
                ' bytes are PNG.
                pcempphoto.Image.Save(arr, Imaging.ImageFormat.Png)
                Dim temp() As Byte = arr.ToArray()

                Dim sql As String = "update_hr_employee_photos"
                Using cnn As SqlConnection = conn.Get_Connection
                Dim cmd As New SqlClient.SqlCommand(sql, cnn)
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Add("@emp_id", txtempid.Text)
                cmd.Parameters.Add("@img", temp)
                cmd.ExecuteNonQuery()
                If Not IsNothing(cnn) Then
                    If cnn.State = ConnectionState.Open Then
                        SqlConnection.ClearAllPools()
                        cnn.Close()
                    End If
                    cnn.Dispose()
                End If
                cmd.Dispose()
                End Using
            Else

                Using cnn As SqlConnection = conn.Get_Connection
                ' A plain parameterized delete; unlike the other paths in this file, this branch
                ' does not clear the connection pools.
                Dim sql As String = "delete hr_employee_photos where emp_id=@emp_id"
                Dim cmd As New SqlClient.SqlCommand(sql, cnn)
                cmd.CommandType = CommandType.Text
                cmd.Parameters.Add("@emp_id", txtempid.Text)
                cmd.ExecuteNonQuery()
                cmd.Dispose()
                End Using
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' There is no Handles clause, so this runs only if it is attached to an event elsewhere.
    ''' </summary>
    Private Sub Button19_Click(sender As Object, e As EventArgs)
        Dim frm As New frmspecialist_master
        frm.ShowDialog()
    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the lookup form closes, so the reload afterwards picks up any
    ''' religion added there.
    ''' </summary>
    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        Dim frm As New frmreligion_master
        frm.ShowDialog()
        Load_religions()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
    End Sub

    Private Sub cmbbranches_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_branch_master.SelectedValueChanged
        ' Any error from loading departments is swallowed, so a change of branch selection never
        ' raises, including changes fired while the combo is being filled.
        On Error Resume Next
        Load_Jos_departments(cmb_branch_master.SelectedValue)
    End Sub


    Private Sub frmemployee_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Forces a full repaint; the same call also runs on resize end and on style change.
        Me.Refresh()
    End Sub

    Private Sub frmemployee_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        Me.Refresh()
    End Sub

    Private Sub frmemployee_StyleChanged(sender As Object, e As EventArgs) Handles Me.StyleChanged
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' The country lookup opens modally, and the nationality list is reloaded only after it closes.
    ''' </summary>
    Private Sub Button21_Click(sender As Object, e As EventArgs) Handles Button21.Click
        Dim frm As New frm_sys_country_master
        frm.ShowDialog()
        Load_Nationality()
    End Sub

    ''' <summary>
    ''' Contact types edited in the modal form appear once Load_Contacts_type reloads them after the
    ''' form closes.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Dim frm As New frm_hr_contact_type_master
        frm.ShowDialog()
        Load_Contacts_type()
    End Sub


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' A photo needs a saved employee. An id of "0" or an empty id triggers a full save first,
        ' and a failed save cancels before the picker opens. The chosen image stays only in the
        ' picture box until the next save writes it.
        If txtempid.Text = "0" Or txtempid.Text = "" Then
            If Save_Main_data(False) = False Then
                Exit Sub
            End If
        End If


        Dim frm As New frmgetimage
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The picked image is read from the picker form's PictureBox1 background image.
            pcempphoto.Image = frm.PictureBox1.BackgroundImage
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If MsgBox("are you sure you want to remove employee photo?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = Windows.Forms.DialogResult.Yes Then
            ' Only the picture box is cleared; Save_employee_photo deletes the stored photo on the
            ' next save.
            pcempphoto.Image = Nothing
        End If
    End Sub

    Private Sub btnaddressnew_Click(sender As Object, e As EventArgs)
        ' Confirmation is asked only when an address is already current (current_address_id
        ' nonzero). The text id is converted to Integer when it is passed to the fill.
        If current_address_id <> 0 Then
            If MsgBox("are you sure you want to creat new address?", MsgBoxStyle.YesNo, MessageBoxIcon.None) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        End If


        Fill_employee_address(txtempid.Text)

    End Sub

    ''' <summary>
    ''' Binds dgaddress to the employee's addresses. All columns are hidden first and then only the
    ''' listed ones are shown, so any extra column from the procedure stays hidden. A listed column
    ''' missing from the result throws, and the catch shows the error.
    ''' </summary>
    Sub Fill_employee_address(emp_id As Integer)
        Try

            Dim dss As New DataSet
            Using cnn As SqlConnection = conn.Get_Connection
            Dim sql As String = "load_hr_emp_address_master"
            Dim cmd As New SqlClient.SqlCommand(sql, cnn)
            cmd.Parameters.Add("@emp_id", emp_id)
            cmd.CommandType = CommandType.StoredProcedure
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dss, "load_hr_emp_address_master")

            If Not IsNothing(cnn) Then
                If cnn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    cnn.Close()
                End If
                cnn.Dispose()
            End If
            cmd.Dispose()
            End Using
            dgaddress.DataSource = dss
            dgaddress.DataMember = "load_hr_emp_address_master"

            For Each col As DataGridViewColumn In dgaddress.Columns
                col.Visible = False
            Next
            dgaddress.Columns("country_en_name").Visible = True
            dgaddress.Columns("city_en_name").Visible = True
            dgaddress.Columns("area_en_name").Visible = True
            dgaddress.Columns("block").Visible = True
            dgaddress.Columns("road").Visible = True
            dgaddress.Columns("building").Visible = True
            dgaddress.Columns("flat").Visible = True
            dgaddress.Columns("fax").Visible = True
            dgaddress.Columns("mobile").Visible = True
            dgaddress.Columns("phone").Visible = True
            dgaddress.Columns("email").Visible = True
            dgaddress.Columns("website").Visible = True
            dgaddress.Columns("other").Visible = True

            dgaddress.Columns("website").Visible = True
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Sub Fill_employee_contacts(emp_id As Integer)
        Try

            Dim dss As New DataSet
            Using cnn As SqlConnection = conn.Get_Connection
            Dim sql As String = "load_hr_emp_contacts"
            Dim cmd As New SqlClient.SqlCommand(sql, cnn)
            cmd.Parameters.Add("@emp_id", emp_id)
            cmd.CommandType = CommandType.StoredProcedure
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dss, "load_hr_emp_contacts")

            If Not IsNothing(cnn) Then
                If cnn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    cnn.Close()
                End If
                cnn.Dispose()
            End If
            cmd.Dispose()
            End Using
            ' Unlike the address grid, columns stay visible by default, and only the id columns
            ' and contact_type_ar_name are hidden.
            dgempcontacts.DataSource = dss
            dgempcontacts.DataMember = "load_hr_emp_contacts"
            dgempcontacts.Columns("emp_contact_id").Visible = False
            dgempcontacts.Columns("emp_id").Visible = False
            dgempcontacts.Columns("emp_contact_type_id").Visible = False
            dgempcontacts.Columns("contact_type_ar_name").Visible = False

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Sub Fill_employee_Qualifications(emp_id As Integer)
        Try

            Dim dss As New DataSet
            Using cnn As SqlConnection = conn.Get_Connection
            Dim sql As String = "load_hr_emp_qualifications"
            Dim cmd As New SqlClient.SqlCommand(sql, cnn)
            cmd.Parameters.Add("@emp_id", emp_id)
            cmd.CommandType = CommandType.StoredProcedure
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dss, "load_hr_emp_qualifications")

            If Not IsNothing(cnn) Then
                If cnn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    cnn.Close()
                End If
                cnn.Dispose()
            End If
            cmd.Dispose()
            End Using
            ' Only the four id columns are hidden; every other returned column shows.
            dgqualifications.DataSource = dss
            dgqualifications.DataMember = "load_hr_emp_qualifications"
            dgqualifications.Columns("emp_id").Visible = False
            dgqualifications.Columns("qualifications_id").Visible = False
            dgqualifications.Columns("specialist_id").Visible = False
            dgqualifications.Columns("country_id").Visible = False

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Sub Fill_employee_language(emp_id As Integer)
        Try

            Dim dss As New DataSet
            Using cnn As SqlConnection = conn.Get_Connection
            ' An inline join instead of a procedure. The AS aliases become the grid's column
            ' headers, such as read level.
            Dim sqll As String = "SELECT   dbo.hr_language_master.language_en_name,dbo.hr_emp_languages.emp_id, dbo.hr_emp_languages.language_master_id, dbo.hr_emp_languages.lread AS [read level], dbo.hr_emp_languages.lwrite AS [write level], " & _
                                 "                         dbo.hr_emp_languages.lconversation AS [conversion level], dbo.hr_emp_languages.emp_language_id FROM            dbo.hr_emp_languages INNER JOIN" & _
                                 "                         dbo.hr_language_master ON dbo.hr_emp_languages.language_master_id = dbo.hr_language_master.language_master_id " & _
                                 "WHERE        (dbo.hr_emp_languages.emp_id = @emp_id)"
            Dim cmd As New SqlClient.SqlCommand(sqll, cnn)
            cmd.Parameters.Add("@emp_id", emp_id)
            cmd.CommandType = CommandType.Text
            Dim da As New SqlDataAdapter(cmd)
            ' The table name matches the DataMember set below, even though no procedure of that
            ' name is called.
            da.Fill(dss, "load_hr_emp_languages")

            If Not IsNothing(cnn) Then
                If cnn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    cnn.Close()
                End If
                cnn.Dispose()
            End If
            cmd.Dispose()
            End Using
            dglanguage.DataSource = dss
            dglanguage.DataMember = "load_hr_emp_languages"

            ' Hiding the three key columns leaves the language name and the three level columns
            ' visible.
            dglanguage.Columns("emp_language_id").Visible = False
            dglanguage.Columns("emp_id").Visible = False
            dglanguage.Columns("language_master_id").Visible = False

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

End Class
