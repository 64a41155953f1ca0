' Handlers on the employee form that edit an employee's qualifications, languages and document
' files, step through employee records by id, and fill the system language list. Every database
' action follows one pattern: take a connection from Get_Connection, build a SqlCommand that is
' either a stored procedure or parameterized text, run it, then clear the pools, close and
' dispose, and finally refresh the matching grid through a Fill_ method keyed on txtempid.Text.
' The editing dialogs are filled from the selected grid row before ShowDialog, and their controls
' are read back only when the dialog returns OK. Navigation resets the form with
' Clear_new_employee and then calls Load_employee_data with an id worked out from the id shown
' before the reset. Each handler catches its own exceptions and shows them in a message box.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO
Partial Public Class frmemployee
    Inherits myform

    ''' <summary>
    ''' Edits the grid's current qualification row. If no row is current, nothing happens.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Try
            Dim frmqualification As New frm_emp_qualification
            Dim row As DataGridViewRow
            If Not IsNothing(dgqualifications.CurrentRow) Then
                row = dgqualifications.CurrentRow


                ' The three lists are loaded before any SelectedValue is assigned, because a combo
                ' box can only select a value that is already among its bound items.
                frmqualification.Load_Qualification_Countries()
                frmqualification.Load_Qualifications()
                frmqualification.Load_Qualifications_Specialist()
                ' The row's key is kept on the dialog so that the update below targets the same
                ' record that was opened.
                frmqualification.current_qualification_id = row.Cells("emp_qualifications_id").Value
                frmqualification.txtqualname.Text = row.Cells("College&school").Value
                frmqualification.cmbQualification.SelectedValue = row.Cells("qualifications_id").Value
                frmqualification.cmbqualificationspecialist.SelectedValue = row.Cells("specialist_id").Value
                frmqualification.cmbqualcountry.SelectedValue = row.Cells("country_id").Value
                frmqualification.dtqualification.Value = row.Cells("Date").Value
                frmqualification.txtqualdegree.Text = row.Cells("Degree").Value
                frmqualification.txtqualificationsdescription.Text = row.Cells("Note").Value
                ' Only OK writes to the database. Cancelling discards whatever was edited in the
                ' dialog.
                If frmqualification.ShowDialog = DialogResult.OK Then


                    Dim qr As String
                    qr = "update_hr_emp_qualifications"
                    Dim cn As SqlClient.SqlConnection
                    cn = Get_Connection()
                    Dim cmd As New SqlClient.SqlCommand(qr, cn)
                    cmd.CommandType = CommandType.StoredProcedure
                    ' Parameters.Add(name, value) infers each parameter's SQL type from the .NET
                    ' value, so the employee id goes out as the string in txtempid.
                    cmd.Parameters.Add("@emp_qualifications_id", frmqualification.current_qualification_id)
                    cmd.Parameters.Add("@emp_id", txtempid.Text)
                    cmd.Parameters.Add("@CollegeSchool_name", frmqualification.txtqualname.Text)
                    cmd.Parameters.Add("@qualifications_id", frmqualification.cmbQualification.SelectedValue)
                    cmd.Parameters.Add("@specialist_id", frmqualification.cmbqualificationspecialist.SelectedValue)
                    cmd.Parameters.Add("@country_id", frmqualification.cmbqualcountry.SelectedValue)
                    cmd.Parameters.Add("@at_date", frmqualification.dtqualification.Value)
                    cmd.Parameters.Add("@success_degree", frmqualification.txtqualdegree.Text)
                    cmd.Parameters.Add("@note", frmqualification.txtqualificationsdescription.Text)

                    cmd.ExecuteNonQuery()
                    If Not IsNothing(cn) Then
                        If cn.State = ConnectionState.Open Then
                            ' ClearAllPools empties every pooled SqlClient connection in the
                            ' process, not just this one, so each call here opens a fresh physical
                            ' connection.
                            SqlClient.SqlConnection.ClearAllPools()
                            cn.Close()
                        End If
                        cn.Dispose()
                    End If
                    cmd.Dispose()
                    ' The log entry is written before the grid is refreshed, and both run only
                    ' after ExecuteNonQuery returns without an exception.
                    insert_log("Update Employee Qualifications\ Att Code Is\ " + txt_emp_code.Text + " And Employee ID \ " + txtempid.Text, login_emp_id)
                    Fill_employee_Qualifications(txtempid.Text)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)

        End Try
    End Sub

    ''' <summary>
    ''' Always requests id 1, not the smallest id that exists in hr_employee_master.
    ''' </summary>
    Private Sub btn_first_record_Click(sender As Object, e As EventArgs) Handles btn_first_record.Click
        Clear_new_employee()
        'Fill Data
        Load_employee_data(1)
    End Sub

    Private Sub btn_prvious_Click(sender As Object, e As EventArgs) Handles btn_prvious.Click
        ' Untyped, so the arithmetic below is late-bound on whatever txtempid held. It is read
        ' before Clear_new_employee so that the id used is the one shown before the reset.
        Dim last_id
        last_id = txtempid.Text
        Clear_new_employee()

        'Fill Data
        If IsNumeric(last_id) Then
            ' Worked example: id 5 goes to 4 and id 0 stays 0. Non-numeric text such as an empty
            ' box falls to id 1. Ids step by exactly one, so a gap left by a deleted employee is
            ' requested as it is.
            If last_id = 0 Then
                last_id = 0
            Else
                last_id = last_id - 1
            End If

        Else
            last_id = 1
        End If

        Load_employee_data(last_id)
    End Sub

    Private Sub btn_next_Click(sender As Object, e As EventArgs) Handles btn_next.Click
        Dim last_id
        last_id = txtempid.Text
        Clear_new_employee()
        If IsNumeric(last_id) Then
            ' Late binding turns "12" + 1 into 13, so the next id is always the shown id plus one.
            ' Non-numeric text starts again at 1.
            last_id = last_id + 1
        Else
            last_id = 1
        End If
        Load_employee_data(last_id)
    End Sub
    ''' <summary>
    ''' Returns the largest emp_id in hr_employee_master. If the query fails, the error is shown and
    ''' the function ends without reaching Return, so the caller gets the Integer default of 0.
    ''' </summary>
    Public Function get_last_emp_id() As Integer

        Dim id As Integer
        Try
            Dim CN As SqlClient.SqlConnection
            CN = Get_Connection()
            Dim Ds As New DataSet
            ' On an empty table MAX returns NULL, and assigning that DBNull to the Integer raises
            ' an exception, so an empty table ends in the Catch and a result of 0.
            Dim Cmd As New SqlClient.SqlCommand("select max(emp_id) as counter from  hr_employee_master", CN)
            Cmd.CommandType = CommandType.Text
            Dim Da As New SqlClient.SqlDataAdapter(Cmd)
            Da.Fill(Ds, "hr_employee_master")
            If Not IsNothing(CN) Then
                If CN.State = ConnectionState.Open Then
                    SqlClient.SqlConnection.ClearAllPools()
                    CN.Close()
                End If
                CN.Dispose()
            End If
            Cmd.Dispose()
            If Ds.Tables.Count > 0 Then
                If Ds.Tables(0).Rows.Count > 0 Then
                    id = Ds.Tables(0).Rows(0).Item("counter")

                End If
            End If
            Return id
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try

    End Function
    ''' <summary>
    ''' Loads the employee with the highest id, or id 0 when get_last_emp_id fails.
    ''' </summary>
    Private Sub btn_last_Click(sender As Object, e As EventArgs) Handles btn_last.Click
        Clear_new_employee()

        'Fill Data

        Load_employee_data(get_last_emp_id)
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

    End Sub

    ''' <summary>
    ''' Binds cmb_system_language to every row of hr_language_master. The language ids are the
    ''' values and the displayed names depend on Selected_Language.
    ''' </summary>
    Public Sub Load_system_language()
        Try
            Dim cn As SqlClient.SqlConnection
            cn = Get_Connection()
            Dim str_cmd As String
            str_cmd = "select language_master_id,language_en_name, language_ar_name from hr_language_master"
            Dim cmd As New SqlClient.SqlCommand(str_cmd, cn)
            cmd.CommandType = CommandType.Text
            Dim ds As New DataSet
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(ds, "hr_language_master")
            If Not IsNothing(cn) Then
                If cn.State = ConnectionState.Open Then
                    SqlClient.SqlConnection.ClearAllPools()
                    cn.Close()
                End If
                cn.Dispose()
            End If
            cmd.Dispose()
            ' DataSource is set before DisplayMember and ValueMember, so the combo briefly shows
            ' the rows with their default text until the members are assigned.
            cmb_system_language.DataSource = ds.Tables("hr_language_master")
            ' Only the exact value "arabic" shows the Arabic names. Any other value shows the
            ' English names.
            If Selected_Language = "arabic" Then
                cmb_system_language.DisplayMember = "language_ar_name"
            Else
                cmb_system_language.DisplayMember = "language_en_name"
            End If
            cmb_system_language.ValueMember = "language_master_id"


        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Sub


    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Try
            Dim frmlanguage As New frm_employee_language
            frmlanguage.Load_language()
            If frmlanguage.ShowDialog = DialogResult.OK Then
                Dim cn As SqlClient.SqlConnection
                cn = Get_Connection()
                Dim str_cmd As String
                str_cmd = "update_hr_emp_languages"
                Dim cmd As New SqlClient.SqlCommand(str_cmd, cn)
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Add("@emp_language_id", 0)
                cmd.Parameters.Add("@emp_id", txtempid.Text)
                cmd.Parameters.Add("@language_master_id", frmlanguage.cmblanguage.SelectedValue)
                ' The read, write and conversation levels are the dialog's numeric control values,
                ' sent as they are.
                cmd.Parameters.Add("@lread", frmlanguage.vl_read.Value)
                cmd.Parameters.Add("@lwrite", frmlanguage.vl_write.Value)
                cmd.Parameters.Add("@lconversation", frmlanguage.vl_conv.Value)
                cmd.ExecuteNonQuery()
                If Not IsNothing(cn) Then
                    If cn.State = ConnectionState.Open Then
                        SqlClient.SqlConnection.ClearAllPools()
                        cn.Close()
                    End If
                    cn.Dispose()
                End If
                cmd.Dispose()
                insert_log("Add Employee Language \ Att Code Is\ " + txt_emp_code.Text + " And Employee ID \ " + txtempid.Text, login_emp_id)
                Fill_employee_language(txtempid.Text)
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the first selected language row. Only whole-row selections count, so a selected cell
    ''' alone leaves SelectedRows empty and nothing happens.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Try
            If dglanguage.SelectedRows.Count > 0 Then
                Dim row As DataGridViewRow
                row = dglanguage.SelectedRows(0)
                ' MsgBoxResult.Yes and DialogResult.Yes share the value 6, which is why this
                ' comparison detects the Yes answer.
                If MsgBox("are you sure you want to delete this language?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = DialogResult.Yes Then
                    Dim cn As SqlClient.SqlConnection
                    cn = Get_Connection()
                    Dim str_cmd As String
                    ' A parameterized text command removes exactly the row whose emp_language_id
                    ' matches the grid cell.
                    str_cmd = "delete hr_emp_languages where emp_language_id=@emp_language_id"
                    Dim cmd As New SqlClient.SqlCommand(str_cmd, cn)
                    cmd.CommandType = CommandType.Text
                    cmd.Parameters.Add("@emp_language_id", row.Cells("emp_language_id").Value)
                    cmd.ExecuteNonQuery()
                    If Not IsNothing(cn) Then
                        If cn.State = ConnectionState.Open Then
                            SqlClient.SqlConnection.ClearAllPools()
                            cn.Close()
                        End If
                        cn.Dispose()
                    End If
                    cmd.Dispose()
                    insert_log("Remove Employee Language\ Att Code Is\ " + txt_emp_code.Text + " And Employee ID \ " + txtempid.Text, login_emp_id)

                    Fill_employee_language(txtempid.Text)
                    MsgBox("record deleted successfully", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                End If

            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Edits the selected language row. Load_language fills the combo first, so the SelectedValue
    ''' assignment can match an item.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Try
            Dim frmlanguage As New frm_employee_language
            frmlanguage.Load_language()
            If dglanguage.SelectedRows.Count > 0 Then
                Dim row As DataGridViewRow
                row = dglanguage.SelectedRows(0)
                frmlanguage.cmblanguage.SelectedValue = row.Cells("language_master_id").Value
                frmlanguage.vl_read.Value = row.Cells("read level").Value
                ' The grid column "conversion level" feeds vl_conv, which is sent back as
                ' @lconversation.
                frmlanguage.vl_conv.Value = row.Cells("conversion level").Value
                frmlanguage.vl_write.Value = row.Cells("write level").Value
                If frmlanguage.ShowDialog = DialogResult.OK Then
                    Dim cn As SqlClient.SqlConnection
                    cn = Get_Connection()
                    Dim str_cmd As String
                    str_cmd = "update_hr_emp_languages"
                    Dim cmd As New SqlClient.SqlCommand(str_cmd, cn)
                    cmd.CommandType = CommandType.StoredProcedure
                    ' The row's real key is passed here, while the add handler passes 0 to the
                    ' same procedure.
                    cmd.Parameters.Add("@emp_language_id", row.Cells("emp_language_id").Value)
                    cmd.Parameters.Add("@emp_id", txtempid.Text)
                    cmd.Parameters.Add("@language_master_id", frmlanguage.cmblanguage.SelectedValue)
                    cmd.Parameters.Add("@lread", frmlanguage.vl_read.Value)
                    cmd.Parameters.Add("@lwrite", frmlanguage.vl_write.Value)
                    cmd.Parameters.Add("@lconversation", frmlanguage.vl_conv.Value)
                    cmd.ExecuteNonQuery()
                    If Not IsNothing(cn) Then
                        If cn.State = ConnectionState.Open Then
                            SqlClient.SqlConnection.ClearAllPools()
                            cn.Close()
                        End If
                        cn.Dispose()
                    End If
                    cmd.Dispose()
                    insert_log("Update Employee Language\ Att Code Is\ " + txt_emp_code.Text + " And Employee ID \ " + txtempid.Text, login_emp_id)

                    Fill_employee_language(txtempid.Text)
                End If

            End If


        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)

        End Try
    End Sub

    ''' <summary>
    ''' Only puts the chosen image into picfile. Nothing is stored until the file save handler runs.
    ''' </summary>
    Private Sub Button26_Click(sender As Object, e As EventArgs) Handles Button26.Click
        Dim frmmg As New frmgetimage
        If frmmg.ShowDialog = DialogResult.OK Then
            picfile.Image = frmmg.PictureBox1.BackgroundImage
        End If
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles btn_clear_file.Click
        Clear_new_file()
    End Sub

    ''' <summary>
    ''' Saves the file record identified by current_file_id for the shown employee, together with
    ''' its description, expiry and alert dates, and the picture when there is one.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles btn_save_file.Click
        Try

            Dim MemoryS As MemoryStream
            Dim img As Byte()
            If Not IsNothing(picfile.Image) Then
                MemoryS = New MemoryStream()
                ' The picture is encoded as PNG whatever format it was loaded in, and the
                ' resulting bytes are what the procedure receives.
                picfile.Image.Save(MemoryS, Imaging.ImageFormat.Png)
                img = MemoryS.ToArray
            End If

            Dim cn As SqlClient.SqlConnection
2:          cn = Get_Connection()
            Dim str_cmd As String
            str_cmd = "update_hr_emp_documentation"
            Dim cmd As New SqlClient.SqlCommand(str_cmd, cn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@emp_file_id", current_file_id)
            cmd.Parameters.Add("@emp_id", txtempid.Text)
            cmd.Parameters.Add("@file_descr", txtfiledescr.Text)
            cmd.Parameters.Add("@expire_date", dtfileexpire.Value)
            cmd.Parameters.Add("@alert_date", dtfilealert.Value)
            ' When picfile is empty, @img is left out of the call entirely rather than sent as a
            ' null value.
            If Not IsNothing(picfile.Image) Then
                cmd.Parameters.Add("@img", img)

            End If

            cmd.ExecuteNonQuery()
            If Not IsNothing(cn) Then
                If cn.State = ConnectionState.Open Then
                    SqlClient.SqlConnection.ClearAllPools()
                    cn.Close()
                End If
                cn.Dispose()
            End If
            cmd.Dispose()
            ' The file inputs are cleared after a successful save, then the files grid is reloaded
            ' from the database.
            Clear_new_file()
            Fill_employee_Files(txtempid.Text)

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the record whose key is current_file_id. No grid row is checked, so it acts on
    ''' whatever file id the form currently holds.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles btn_delete_file.Click
        Try
            If MsgBox("are you sure you want to delete this file?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = DialogResult.Yes Then

                Dim cn As SqlClient.SqlConnection
                cn = Get_Connection()
                Dim str_cmd As String
                str_cmd = "delete hr_emp_documentation where emp_file_id=@emp_file_id"
                Dim cmd As New SqlClient.SqlCommand(str_cmd, cn)
                cmd.CommandType = CommandType.Text
                cmd.Parameters.Add("@emp_file_id", current_file_id)
                cmd.ExecuteNonQuery()
                If Not IsNothing(cn) Then
                    If cn.State = ConnectionState.Open Then
                        SqlClient.SqlConnection.ClearAllPools()
                        cn.Close()
                    End If
                    cn.Dispose()
                End If
                cmd.Dispose()
                ' Unlike the language handlers, this one writes no insert_log entry after the
                ' delete.
                Fill_employee_Files(txtempid.Text)
                MsgBox("record deleted successfully", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            End If


        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub dgfiles_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgfiles.CellContentClick

    End Sub

    Private Sub pcempphoto_Click(sender As Object, e As EventArgs) Handles pcempphoto.Click

    End Sub

    Private Sub picfile_Click(sender As Object, e As EventArgs) Handles picfile.Click

    End Sub

    ''' <summary>
    ''' Shows the employee photo in frmgetimage as the dialog box's background image. An empty photo
    ''' opens an empty dialog.
    ''' </summary>
    Private Sub pcempphoto_DoubleClick(sender As Object, e As EventArgs) Handles pcempphoto.DoubleClick
        'show img
        Dim frm As New frmgetimage
        frm.PictureBox1.BackgroundImage = pcempphoto.Image
        frm.ShowDialog()
    End Sub

    Private Sub picfile_DockChanged(sender As Object, e As EventArgs) Handles picfile.DockChanged

    End Sub

    ''' <summary>
    ''' Same viewer for the document picture. Closing the dialog does not copy anything back into
    ''' picfile.
    ''' </summary>
    Private Sub picfile_DoubleClick(sender As Object, e As EventArgs) Handles picfile.DoubleClick
        'show img
        Dim frm As New frmgetimage
        frm.PictureBox1.BackgroundImage = picfile.Image
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Calls update_hr_employee_specialist with the given arguments, which are untyped and passed
    ''' through as they are.
    ''' </summary>
    Public Sub update_hr_employee_specialist(emp_id, specialist_id)
        Try

            Dim cn As SqlClient.SqlConnection
            cn = Get_Connection()
            Dim str_cmd As String
            str_cmd = "update_hr_employee_specialist"
            Dim cmd As New SqlClient.SqlCommand(str_cmd, cn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@emp_id", emp_id)
            cmd.Parameters.Add("@specialist_id", specialist_id)
            cmd.ExecuteNonQuery()
            If Not IsNothing(cn) Then
                If cn.State = ConnectionState.Open Then
                    SqlClient.SqlConnection.ClearAllPools()
                    cn.Close()
                End If
                cn.Dispose()
            End If
            cmd.Dispose()
            ' The log text takes the employee code and id from the form's text boxes, not from the
            ' emp_id argument, so it names whichever employee is shown.
            insert_log("Update Employee Specialist\ Att Code Is\ " + txt_emp_code.Text + " And Employee ID \ " + txtempid.Text, login_emp_id)
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' Closes the employee form. Unsaved edits in the dialogs were already discarded when they
        ' closed.
        Me.Close()

    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Keyboard_Show()
    End Sub

    Private Sub ToolStripButton4_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Display_Desktop()
    End Sub
End Class
