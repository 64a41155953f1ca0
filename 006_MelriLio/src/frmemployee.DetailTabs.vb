' Manages the employee form's detail tabs (documents, addresses, contacts, qualifications and
' languages) for the employee whose id sits in txtempid. Selecting a tab calls the matching Fill_
' method, so each grid loads only when its tab is shown and an id is present. Double-clicking a
' grid row copies its values into editing controls or a popup dialog. The save and delete buttons
' send those values to stored procedures or parameterized SQL, then refill the grid from the
' database. Each database action takes a connection from Get_Connection, runs one command, then
' closes and disposes it; the address and qualification actions also write an audit line through
' insert_log with login_emp_id.
Imports System.Data.SqlClient
Imports System.IO
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmemployee
    Inherits myform

    ''' <summary>
    ''' Loads one employee's document rows into dgfiles through a DataSet table named
    ''' load_hr_emp_documentation. The SQL aliases Description, Expire Date and Alert Date become
    ''' the grid column names that this method and dgfiles_DoubleClick look up, so renaming an alias
    ''' means changing those lookups as well.
    ''' </summary>
    Public Sub Fill_employee_Files(ByVal emp_id As Integer)
        Try
            Dim conn As SqlConnection = Get_Connection()
            Dim sql As String = "select emp_file_id, emp_id, file_descr as Description, expire_date as [Expire Date], alert_date as [Alert Date],  img, createdate, modifiy_date  from hr_emp_documentation where emp_id=@emp_id"
            Dim com As New SqlCommand(sql, conn)
            com.Parameters.Add("@emp_id", emp_id)
            com.CommandType = CommandType.Text
            Dim Dataset As New DataSet
            Dim da As New SqlClient.SqlDataAdapter(com)

            ' SqlDataAdapter.Fill opens a closed connection itself and closes it again afterwards;
            ' a connection that arrives already open stays open for the cleanup below.
            da.Fill(Dataset, "load_hr_emp_documentation")
            If Not IsNothing(conn) Then
                If conn.State = ConnectionState.Open Then
                    ' ClearAllPools empties every connection pool in the process, not only the
                    ' pool of this connection, before the close.
                    SqlConnection.ClearAllPools()
                    conn.Close()
                End If
                conn.Dispose()
            End If
            com.Dispose()

            dgfiles.DataSource = Dataset
            dgfiles.DataMember = "load_hr_emp_documentation"
            ' Every column is hidden first and then three are shown by alias. emp_file_id, img and
            ' the date stamps stay in the grid, hidden, because dgfiles_DoubleClick reads
            ' emp_file_id and img from the current row.
            For Each col As DataGridViewColumn In dgfiles.Columns
                col.Visible = False
            Next
            dgfiles.Columns("Description").Visible = True
            dgfiles.Columns("Expire Date").Visible = True
            dgfiles.Columns("Alert Date").Visible = True

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when a tab is selected and loads that tab's grid. It does this only when txtempid holds
    ''' something other than "" or "0", so a blank or new employee triggers no query.
    ''' </summary>
    Private Sub TabControl1_Selected(sender As Object, e As TabControlEventArgs) Handles TabControl1.Selected
        If txtempid.Text <> "" AndAlso txtempid.Text <> "0" Then

            ' The selected page is matched by its window handle against each known page; a tab not
            ' listed here loads nothing.
            Select Case e.TabPage.Handle
                Case addresslist.Handle
                    Fill_employee_address(txtempid.Text)
                Case othercontacts.Handle
                    Fill_employee_contacts(txtempid.Text)
                Case Qualifications.Handle
                    Fill_employee_Qualifications(txtempid.Text)
                Case files.Handle
                    Fill_employee_Files(txtempid.Text)
                Case languagelist.Handle
                    Fill_employee_language(txtempid.Text)

            End Select
        End If
    End Sub
    Public Sub Clear_new_emp_contact()
        txt_contact_id.Text = 0
        txtcontactdetails.Text = Nothing

    End Sub
    ''' <summary>
    ''' Copies the clicked contact row into the editor. txt_contact_id then holds the row's id, so a
    ''' later save sends that id and delete becomes possible.
    ''' </summary>
    Private Sub dgempcontacts_DoubleClick(sender As Object, e As EventArgs) Handles dgempcontacts.DoubleClick
        If Not IsNothing(dgempcontacts.CurrentRow) Then
            With dgempcontacts.CurrentRow
                txt_contact_id.Text = .Cells("emp_contact_id").Value
                cmbcontacttype.SelectedValue = .Cells("emp_contact_type_id").Value
                txtcontactdetails.Text = .Cells("emp_contact_details").Value
            End With
        End If
    End Sub
    Private Sub dglanguage_DoubleClick(sender As Object, e As EventArgs) Handles dglanguage.DoubleClick

    End Sub
    ''' <summary>
    ''' Resets the document editor's id, picture and description; the expiry and alert date pickers
    ''' keep whatever values they last had.
    ''' </summary>
    Public Sub Clear_new_file()
        current_file_id = 0
        picfile.Image = Nothing
        txtfiledescr.Text = Nothing

    End Sub

    ''' <summary>
    ''' Turns stored image bytes into an Image. An empty array gives Nothing, and any decoding error
    ''' is reported in a message box.
    ''' </summary>
    Function Load_Pic(ByVal b() As Byte) As Image

        Try
            If Not IsDBNull(b) Then
                If b.Length > 0 Then
                    Dim ms As New MemoryStream(b, True)
                    ms.Write(b, 0, b.Length)

                    ' The inner Bitmap reads from the stream. Copying it into a second Bitmap
                    ' gives a result that no longer depends on the MemoryStream, which GDI+
                    ' otherwise needs to keep alive for the image's lifetime.
                    Return New Bitmap(New Bitmap(ms))
                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
        Catch ex As Exception
            ' After the message the function falls through without a Return, so the caller
            ' receives Nothing, the default for a reference type.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Function

    Private Sub dgfiles_DockChanged(sender As Object, e As EventArgs) Handles dgfiles.DockChanged

    End Sub
    ''' <summary>
    ''' Loads the double-clicked document row into the file editor, setting current_file_id to the
    ''' row's id, and fills the picture box from the hidden img column.
    ''' </summary>
    Private Sub dgfiles_DoubleClick(sender As Object, e As EventArgs) Handles dgfiles.DoubleClick
        Try
            If Not IsNothing(dgfiles.CurrentRow) Then
                With dgfiles.CurrentRow
                    current_file_id = .Cells("emp_file_id").Value
                    txtfiledescr.Text = .Cells("Description").Value
                    ' The date cells are assigned to the pickers directly. A DBNull date raises an
                    ' exception that the Catch reports, and the fields copied before it keep their
                    ' new values.
                    dtfileexpire.Value = .Cells("Expire Date").Value
                    dtfilealert.Value = .Cells("Alert Date").Value

                    ' A row with no image can hold either Nothing or DBNull, so both are checked
                    ' before Load_Pic is called; either case blanks the picture box.
                    If Not IsNothing(.Cells("img").Value) AndAlso Not IsDBNull(.Cells("img").Value) Then
                        picfile.Image = Load_Pic(.Cells("img").Value)

                    Else
                        picfile.Image = Nothing
                    End If
                End With
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnlanguagedelete_Click(sender As Object, e As EventArgs)
        Try
            ' A zero current_language_id returns at once, without prompting.
            If current_language_id = 0 Then Exit Sub

            ' MsgBox returns a MsgBoxResult, which is compared here with DialogResult.Yes. The
            ' test works because both enums use the value 6 for Yes.
            If MsgBox("are you sure you want to delete this language?", MsgBoxStyle.YesNo) = DialogResult.Yes Then
                Dim conn As SqlConnection = Get_Connection()
                Dim sql As String = "delete_hr_emp_languages"
                Dim com As New SqlCommand(sql, conn)
                com.CommandType = CommandType.StoredProcedure
                com.Parameters.Add("@emp_language_id", current_language_id)
                com.ExecuteNonQuery()
                If Not IsNothing(conn) Then
                    If conn.State = ConnectionState.Open Then
                        SqlConnection.ClearAllPools()
                        conn.Close()
                    End If
                    conn.Dispose()
                End If
                com.Dispose()

                ' The language grid is refilled from the database so the deleted row disappears
                ' before the confirmation message is shown.
                Fill_employee_language(txtempid.Text)
                MsgBox("record deleted successfully", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btn_clear_record_Click(sender As Object, e As EventArgs) Handles btn_clear_record.Click
        Clear_new_employee()
    End Sub

    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click
        ' Saves first and then reloads the employee by id, so the form shows what the database now
        ' holds rather than what was typed.
        Save_Main_data(False)
        Load_employee_data(txtempid.Text)

    End Sub

    Private Sub btn_find_record_Click(sender As Object, e As EventArgs) Handles btn_find_record.Click
        Dim pop As New pop_find
        ' Opens the search popup over hr_employee_master with emp_id and emp_name. Only an OK
        ' result with a chosen row leads to a load.
        pop.Find("select emp_id,emp_name  ", "hr_employee_master", "", "", 0, {"emp_name:Employee Name", "emp_id:ID"})
        If pop.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Not IsNothing(pop.DataGridRow) Then
                ' A non-numeric emp_id from the chosen row shows a prompt instead of loading.
                If IsNumeric(pop.DataGridRow.Cells("emp_id").Value) Then
                    Clear_new_employee()
                    ' The id is written after Clear_new_employee, so the clear cannot overwrite
                    ' it, and then the employee's data is loaded for that id.
                    txtempid.Text = pop.DataGridRow.Cells("emp_id").Value
                    Load_employee_data(pop.DataGridRow.Cells("emp_id").Value)
                Else
                    MsgBox("Please,select employee")
                End If
            End If
        End If
    End Sub

    Private Sub btn_sub_add_Click(sender As Object, e As EventArgs) Handles btn_sub_add.Click
        Dim pop As New frm_sys_address_master
        ' The dialog's lookup lists are loaded before ShowDialog so its combo boxes have items to
        ' choose from.
        pop.load_address_type()
        pop.load_country_master()
        pop.load_cities_master()
        pop.load_area_master()
        ' Address type 7 is selected only after load_address_type has filled the list that
        ' SelectedValue must match; the same 7 is sent as @address_type_id.
        pop.cmb_type.SelectedValue = 7
        If pop.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Dim conn As SqlConnection = Nothing
            Dim com As SqlCommand = Nothing
            Try
            conn = Get_Connection()
            Dim sql As String = "update_sys_address_master"
            com = New SqlCommand(sql, conn)
            com.CommandType = CommandType.StoredProcedure
            com.Parameters.Add("@objectid", txtempid.Text)
            com.Parameters.Add("@address_type_id", 7)
            ' Both add and edit call update_sys_address_master. Add passes 0 as @address_id, while
            ' btn_sub_edit_Click passes the selected row's address_id; that is the only difference
            ' between the two calls.
            com.Parameters.Add("@address_id", 0)
            com.Parameters.Add("@country_id", pop.cmb_country.SelectedValue)
            com.Parameters.Add("@city_id", pop.cmb_city.SelectedValue)
            com.Parameters.Add("@area_id", pop.cmb_area.SelectedValue)
            com.Parameters.Add("@block", pop.txt_block.Text)
            com.Parameters.Add("@road", pop.txt_road.Text)
            com.Parameters.Add("@building", pop.txt_building.Text)
            com.Parameters.Add("@flat", pop.txt_flat.Text)
            com.Parameters.Add("@fax", pop.txt_fax.Text)
            com.Parameters.Add("@mobile", pop.txt_mobile.Text)
            com.Parameters.Add("@phone", pop.txt_phone.Text)
            com.Parameters.Add("@email", pop.txt_email.Text)
            com.Parameters.Add("@website", pop.txt_website.Text)
            com.Parameters.Add("@other", pop.txt_other.Text)
            com.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
                ' Exit Sub inside the Catch still runs the Finally block, so the connection is
                ' closed. The log entry and grid refresh below are skipped when the save fails.
                Exit Sub
            Finally
            If Not IsNothing(conn) Then
                If conn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    conn.Close()
                End If
                conn.Dispose()
            End If
            If Not IsNothing(com) Then com.Dispose()
            End Try
            ' Reached only when ExecuteNonQuery succeeded. It records the employee code and id,
            ' then reloads the address grid.
            insert_log("Add Employee Address\ Att Code Is\ " & txt_emp_code.Text & " And Employee ID \ " & txtempid.Text, login_emp_id)
            Fill_employee_address(txtempid.Text)
        End If
    End Sub

    ''' <summary>
    ''' Edits the first selected address row through the same dialog used by btn_sub_add_Click,
    ''' prefilled from the grid. Nothing happens when no row is selected.
    ''' </summary>
    Private Sub btn_sub_edit_Click(sender As Object, e As EventArgs) Handles btn_sub_edit.Click
        If dgaddress.SelectedRows.Count > 0 Then
            ' The address id is read before the dialog opens, so the update targets the row that
            ' was selected when editing began.
            Dim address_id As Integer = dgaddress.SelectedRows(0).Cells("address_id").Value
            Dim pop As New frm_sys_address_master
            pop.load_address_type()
            pop.load_country_master()
            pop.load_cities_master()
            pop.load_area_master()
            With dgaddress.SelectedRows(0)
                pop.cmb_country.SelectedValue = .Cells("country_id").Value
                pop.cmb_city.SelectedValue = .Cells("city_id").Value
                pop.cmb_area.SelectedValue = .Cells("area_id").Value
                ' Each text field passes the cell value through IsNull with an empty-string
                ' fallback before it is placed into the dialog's text boxes.
                pop.txt_block.Text = IsNull(.Cells("block").Value, "")
                pop.txt_building.Text = IsNull(.Cells("building").Value, "")
                pop.txt_email.Text = IsNull(.Cells("email").Value, "")
                pop.txt_fax.Text = IsNull(.Cells("fax").Value, "")
                pop.txt_flat.Text = IsNull(.Cells("flat").Value, "")
                pop.txt_mobile.Text = IsNull(.Cells("mobile").Value, "")
                pop.txt_other.Text = IsNull(.Cells("other").Value, "")
                pop.txt_phone.Text = IsNull(.Cells("phone").Value, "")
                pop.txt_road.Text = IsNull(.Cells("road").Value, "")
                pop.txt_website.Text = IsNull(.Cells("website").Value, "")
                pop.cmb_type.SelectedValue = 7
            End With

            If pop.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim conn As SqlConnection = Nothing
                Dim com As SqlCommand = Nothing
                Try
                conn = Get_Connection()
                Dim sql As String = "update_sys_address_master"
                com = New SqlCommand(sql, conn)
                com.CommandType = CommandType.StoredProcedure
                com.Parameters.Add("@objectid", txtempid.Text)
                com.Parameters.Add("@address_type_id", 7)
                com.Parameters.Add("@address_id", address_id)
                com.Parameters.Add("@country_id", pop.cmb_country.SelectedValue)
                com.Parameters.Add("@city_id", pop.cmb_city.SelectedValue)
                com.Parameters.Add("@area_id", pop.cmb_area.SelectedValue)
                com.Parameters.Add("@block", pop.txt_block.Text)
                com.Parameters.Add("@road", pop.txt_road.Text)
                com.Parameters.Add("@building", pop.txt_building.Text)
                com.Parameters.Add("@flat", pop.txt_flat.Text)
                com.Parameters.Add("@fax", pop.txt_fax.Text)
                com.Parameters.Add("@mobile", pop.txt_mobile.Text)
                com.Parameters.Add("@phone", pop.txt_phone.Text)
                com.Parameters.Add("@email", pop.txt_email.Text)
                com.Parameters.Add("@website", pop.txt_website.Text)
                com.Parameters.Add("@other", pop.txt_other.Text)
                com.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
                    Exit Sub
                Finally
                If Not IsNothing(conn) Then
                    If conn.State = ConnectionState.Open Then
                        SqlConnection.ClearAllPools()
                        conn.Close()
                    End If
                    conn.Dispose()
                End If
                If Not IsNothing(com) Then com.Dispose()
                End Try
                insert_log("Update Employee Address\ Att Code Is\ " & txt_emp_code.Text & " And Employee ID \ " & txtempid.Text, login_emp_id)
                Fill_employee_address(txtempid.Text)
            End If
        End If
    End Sub

    Private Sub btn_sub_delete_Click(sender As Object, e As EventArgs) Handles btn_sub_delete.Click
        Try
            ' With no address row selected, the handler returns before asking.
            If dgaddress.SelectedRows.Count = 0 Then Exit Sub

            If MsgBox("are you sure you want to delete this address?", MsgBoxStyle.YesNo) = DialogResult.Yes Then
                Dim conn As SqlConnection = Get_Connection()
                Dim sql As String = "delete_hr_emp_address_master"
                Dim com As New SqlCommand(sql, conn)
                com.CommandType = CommandType.StoredProcedure
                ' The grid's address_id value is sent under the parameter name @emp_address_id
                ' that delete_hr_emp_address_master expects.
                com.Parameters.Add("@emp_address_id", dgaddress.SelectedRows(0).Cells("address_id").Value)
                com.ExecuteNonQuery()
                If Not IsNothing(conn) Then
                    If conn.State = ConnectionState.Open Then
                        SqlConnection.ClearAllPools()
                        conn.Close()
                    End If
                    conn.Dispose()
                End If
                com.Dispose()
                insert_log("Remove Employee Address\ Att Code Is\ " & txt_emp_code.Text & " And Employee ID \ " & txtempid.Text, login_emp_id)
                Fill_employee_address(txtempid.Text)
                MsgBox("record deleted successfully", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub dgaddress_DoubleClick(sender As Object, e As EventArgs) Handles dgaddress.DoubleClick
        ' Double-click reuses the edit handler. It acts on the selected row rather than the
        ' clicked cell, and does nothing when no row is selected.
        btn_sub_edit_Click(sender, New EventArgs())
    End Sub

    Private Sub btn_clear_contact_Click(sender As Object, e As EventArgs) Handles btn_clear_contact.Click
        Clear_new_emp_contact()
    End Sub

    ''' <summary>
    ''' Saves the contact editor through update_hr_emp_contacts, using the same procedure for a new
    ''' contact (id 0 after clearing) and an existing one (id set by double-click).
    ''' </summary>
    Private Sub btn_save_contact_Click(sender As Object, e As EventArgs) Handles btn_save_contact.Click
        Try

            Dim conn As SqlConnection = Get_Connection()
            Dim sql As String = "update_hr_emp_contacts"
            Dim com As New SqlCommand(sql, conn)
            com.CommandType = CommandType.StoredProcedure
            ' txt_contact_id text is sent as the contact id; it holds 0 after
            ' Clear_new_emp_contact or a row id after dgempcontacts_DoubleClick.
            com.Parameters.Add("@emp_contact_id", txt_contact_id.Text)
            com.Parameters.Add("@emp_id", txtempid.Text)
            com.Parameters.Add("@emp_contact_type_id", cmbcontacttype.SelectedValue)
            com.Parameters.Add("@emp_contact_details", txtcontactdetails.Text)
            com.ExecuteNonQuery()
            If Not IsNothing(conn) Then
                If conn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    conn.Close()
                End If
                conn.Dispose()
            End If
            com.Dispose()
            ' The editor is cleared after a successful save, which resets the id to 0, so the next
            ' save does not reuse the previous contact's id.
            Clear_new_emp_contact()
            Fill_employee_contacts(txtempid.Text)
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btn_delete_contact_Click(sender As Object, e As EventArgs) Handles btn_delete_contact.Click
        Try
            ' AndAlso stops at IsNumeric, so text that is not a number never reaches the numeric
            ' comparison. For example, "" fails the first test and nothing happens, while "12"
            ' passes both tests and the prompt appears.
            If IsNumeric(txt_contact_id.Text) AndAlso txt_contact_id.Text > 0 Then
                If MsgBox("are you sure you want to delete this contact details?", MsgBoxStyle.YesNo) = DialogResult.Yes Then

                    Dim conn As SqlConnection = Get_Connection()
                    Dim sql As String = "delete_hr_emp_contacts"
                    Dim com As New SqlCommand(sql, conn)
                    com.CommandType = CommandType.StoredProcedure
                    com.Parameters.Add("@emp_contact_id", txt_contact_id.Text)
                    com.ExecuteNonQuery()
                    If Not IsNothing(conn) Then
                        If conn.State = ConnectionState.Open Then
                            SqlConnection.ClearAllPools()
                            conn.Close()
                        End If
                        conn.Dispose()
                    End If
                    com.Dispose()
                    Fill_employee_contacts(txtempid.Text)
                    MsgBox("record deleted successfully", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try
            ' Adds a qualification entered in frm_emp_qualification. When the dialog returns OK,
            ' its fields are sent to update_hr_emp_qualifications for the current employee, an
            ' audit line is logged and the grid is refilled.
            Dim pop As New frm_emp_qualification
            If pop.ShowDialog = Windows.Forms.DialogResult.OK Then

                Dim sql As String = "update_hr_emp_qualifications"
                Dim conn As SqlConnection = Get_Connection()
                Dim com As New SqlCommand(sql, conn)
                com.CommandType = CommandType.StoredProcedure
                ' The qualification id comes from the dialog's current_qualification_id rather
                ' than from the grid.
                com.Parameters.Add("@emp_qualifications_id", pop.current_qualification_id)
                com.Parameters.Add("@emp_id", txtempid.Text)
                com.Parameters.Add("@CollegeSchool_name", pop.txtqualname.Text)
                com.Parameters.Add("@qualifications_id", pop.cmbQualification.SelectedValue)
                com.Parameters.Add("@specialist_id", pop.cmbqualificationspecialist.SelectedValue)
                com.Parameters.Add("@country_id", pop.cmbqualcountry.SelectedValue)
                com.Parameters.Add("@at_date", pop.dtqualification.Value)
                com.Parameters.Add("@success_degree", pop.txtqualdegree.Text)
                com.Parameters.Add("@note", pop.txtqualificationsdescription.Text)
                com.ExecuteNonQuery()
                If Not IsNothing(conn) Then
                    If conn.State = ConnectionState.Open Then
                        SqlConnection.ClearAllPools()
                        conn.Close()
                    End If
                    conn.Dispose()
                End If
                com.Dispose()
                insert_log("Add Employee Qualification\ Att Code Is\ " & txt_emp_code.Text & " And Employee ID \ " & txtempid.Text, login_emp_id)
                Fill_employee_Qualifications(txtempid.Text)
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the first selected qualification row after confirmation, logs the removal and
    ''' refills the qualifications grid. Nothing happens when no row is selected.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Try
            If dgqualifications.SelectedRows.Count > 0 Then
                If MsgBox("are you sure you want to delete this qualification?", MsgBoxStyle.YesNo) = DialogResult.Yes Then

                    ' This delete uses a parameterized text command instead of a stored procedure,
                    ' keyed only on emp_qualifications_id.
                    Dim sql As String = "delete hr_emp_qualifications where emp_qualifications_id=@emp_qualifications_id "
                    Dim conn As SqlConnection = Get_Connection()
                    Dim com As New SqlCommand(sql, conn)
                    com.CommandType = CommandType.Text
                    ' The id comes from the hidden or visible emp_qualifications_id cell of the
                    ' first selected row, so that column must be present in the grid's data.
                    com.Parameters.Add("@emp_qualifications_id", dgqualifications.SelectedRows(0).Cells("emp_qualifications_id").Value)
                    com.ExecuteNonQuery()
                    If Not IsNothing(conn) Then
                        If conn.State = ConnectionState.Open Then
                            SqlConnection.ClearAllPools()
                            conn.Close()
                        End If
                        conn.Dispose()
                    End If
                    com.Dispose()
                    insert_log("Remove Employee Qualifications\ Att Code Is\ " & txt_emp_code.Text & " And Employee ID \ " & txtempid.Text, login_emp_id)
                    Fill_employee_Qualifications(txtempid.Text)
                    MsgBox("record deleted successfully", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
