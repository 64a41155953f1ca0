''' <summary>
''' Maintains contact type records through stored procedures on the shared Connect connection: a
''' grid lists the records, two text boxes edit the selected one, and toolbar buttons save, clear or
''' delete it. The public contact_type_id field is the shared state. Selecting a grid row sets it
''' from that row, and Clear_form resets it to 0. The save procedure receives this value, and 0
''' produces the insert message while any other value produces the update message. After a
''' successful save or delete the grid is refilled, and the refill ends by clearing the form.
''' </summary>
Public Class frm_hr_contact_type_master

    Dim id As Integer
    ''' <summary>
    ''' Set by delete_inv_price_list_types: False before the call and True only after the procedure
    ''' runs without an exception. The delete button reads it to decide whether to reload and report
    ''' success.
    ''' </summary>
    Dim type_deleted As Boolean
    Dim mydst As DataSet
    Public contact_type_id As Integer

    Sub load_contact_type_master()
        Try
            ' A fresh DataSet on each load keeps Fill from adding rows to the table left by the
            ' previous load.
            mydst = New DataSet
            Dim str As String = "load_hr_contact_type_master"
            Dim cmd As New SqlClient.SqlCommand(str, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(mydst, "load_hr_contact_type_master")
            DataGridView1.DataSource = mydst
            DataGridView1.DataMember = "load_hr_contact_type_master"
            ' The procedure's result must include this column, or hiding it throws and the catch
            ' shows the error instead of the list.
            DataGridView1.Columns("contact_type_id").Visible = False
            ' Clearing after binding resets any values that the grid's selection may have put into
            ' the boxes.
            Clear_form()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Sub update_item_code_type()
        Try
            Dim str As String = "update_hr_contact_type_master"
            Dim cmd As New SqlClient.SqlCommand(str, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            ' One procedure serves both insert and update, and it receives id 0 after Clear_form.
            cmd.Parameters.Add("@contact_type_id", contact_type_id)
            cmd.Parameters.Add("@contact_type_en_name", txt_type_name.Text)
            cmd.Parameters.Add("@contact_type_ar_name", txt_other_name.Text)
            cmd.ExecuteNonQuery()
            ' The message is chosen from the id as it was before the reload resets it.
            If contact_type_id = 0 Then
                MsgBox("Successfully inserted record")
            Else
                MsgBox("Successfully updated record")
            End If
            load_contact_type_master()
            ' The reload already clears the form on success; this call still clears it when the
            ' reload fails inside its own catch.
            Clear_form()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub frm_hr_contact_type_master_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' In the designer the database query is not run.
        If Not Me.DesignMode Then load_contact_type_master()
    End Sub

    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView1.SelectionChanged
        ' CurrentRow is Nothing when the grid has no current row, for example when it is empty.
        If Not IsNothing(DataGridView1.CurrentRow) Then
            With DataGridView1.CurrentRow
                contact_type_id = .Cells("contact_type_id").Value
                txt_type_name.Text = IsNull(.Cells("contact_type_en_name").Value, "")
                txt_other_name.Text = IsNull(.Cells("contact_type_ar_name").Value, "")
            End With
        End If

    End Sub
    Sub Clear_form()
        ' Id 0 shows the insert message on the next save and makes the delete button do nothing.
        contact_type_id = 0
        txt_type_name.Text = ""
        txt_other_name.Text = ""
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles btn_clear_record.Click
        Clear_form()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs)
        If contact_type_id = 0 Then
            update_item_code_type()
        End If
    End Sub

    ''' <summary>
    ''' Returns True when either name already exists, after focusing the offending box. The main
    ''' name is checked first, so at most one message shows. An exception also gives True, so nothing
    ''' is saved.
    ''' </summary>
    Function check_doublicate_name() As Boolean
        Try
            Dim str As String = "check_hr_contact_type_master"
            Dim cmd As New SqlClient.SqlCommand(str, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@contact_type_id", contact_type_id)
            cmd.Parameters.Add("@contact_type_en_name", txt_type_name.Text)
            cmd.Parameters.Add("@contact_type_ar_name", txt_other_name.Text)
            ' The @checktype value selects which check the shared procedure runs. The counts are
            ' then read from the first row of the result.
            cmd.Parameters.Add("@checktype", "doublicateename")
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            Dim mydst As New DataSet
            da.Fill(mydst, "check_hr_contact_type_master")
            If mydst.Tables(0).Rows.Count > 0 Then
                ' Example: counts en_name 0 and ar_name 2 skip this branch and show the message
                ' for the second name.
                If mydst.Tables(0).Rows(0)("en_name") > 0 Then
                    MsgBox("This name " & txt_type_name.Text & " is already exist.")
                    txt_type_name.Focus()
                    Return True
                End If
                If mydst.Tables(0).Rows(0)("ar_name") > 0 Then
                    MsgBox("This name  " & txt_other_name.Text & " is already exist.")
                    txt_other_name.Focus()
                    Return True
                End If
            End If
            Return False
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the first result row has used_counter above 0. An empty result gives
    ''' False, and an exception gives True, which blocks the delete.
    ''' </summary>
    Function check_used_type() As Boolean
        Try
            Dim str As String = "check_hr_contact_type_master"
            Dim cmd As New SqlClient.SqlCommand(str, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@contact_type_id", contact_type_id)
            cmd.Parameters.Add("@contact_type_en_name", txt_type_name.Text)
            cmd.Parameters.Add("@contact_type_ar_name", txt_other_name.Text)
            cmd.Parameters.Add("@checktype", "used")
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            Dim mydst As New DataSet
            da.Fill(mydst, "check_hr_contact_type_master")
            If mydst.Tables(0).Rows.Count > 0 Then
                If mydst.Tables(0).Rows(0)("used_counter") > 0 Then
                    Return True
                End If
            End If
            Return False
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
            Return True
        End Try
    End Function

    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click
        ' An empty main name stops the save before any database call. Otherwise the save runs only
        ' when the duplicate check returns False.
        If txt_type_name.Text = "" Then
            MsgBox("Please,fill contact type name")
            txt_type_name.Focus()
        Else
            If check_doublicate_name() = False Then
                update_item_code_type()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The parameter shadows the field of the same name, so the id that is passed in is the one
    ''' deleted.
    ''' </summary>
    Sub delete_inv_price_list_types(ByVal contact_type_id As Integer)
        ' The flag is reset first so that a failed call leaves it False.
        type_deleted = False
        Try
            Dim str As String = "delete_hr_contact_type_master"
            Dim cmd As New SqlClient.SqlCommand(str, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@contact_type_id", contact_type_id)
            cmd.ExecuteNonQuery()
            type_deleted = True
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub btn_delete_record_Click(sender As Object, e As EventArgs) Handles btn_delete_record.Click
        ' Id 0 means no record is selected.
        If contact_type_id <> 0 Then
            If MsgBox("are you sure you want to delete selected type?", MsgBoxStyle.YesNo) = DialogResult.Yes Then
                ' A type that is reported as used, or whose check fails, is not deleted.
                If check_used_type() Then
                    If MsgBox("This contact type is already used you can not delete it !", MsgBoxStyle.OkOnly) = DialogResult.Yes Then
                        btn_update_record_Click(sender, New System.EventArgs)
                        load_contact_type_master()
                        Exit Sub
                    End If
                Else
                    delete_inv_price_list_types(contact_type_id)
                    ' The grid is reloaded and success reported only when the procedure ran
                    ' without an exception.
                    If type_deleted Then
                        load_contact_type_master()
                        MsgBox("successfully deleted")
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub txt_type_name_Validated(sender As Object, e As EventArgs) Handles txt_type_name.Validated
        ' After the main name is validated, an empty second name gets a copy of the main name, so
        ' both names reach the procedures filled whenever the main one is.
        If txt_other_name.Text = "" Then
            txt_other_name.Text = txt_type_name.Text
        End If
    End Sub
End Class
