''' <summary>
''' Keeps a list of blood type records in a grid and edits one record at a time through two name
''' text boxes. Loading runs a stored procedure, fills a DataSet and binds it to the grid. Selecting
''' a row copies its id and names into the form, and a blood_id of 0 marks a new record. Saving
''' needs a non-empty English name and a passed duplicate check before the update procedure gets the
''' id and both names. Deleting first asks the database whether the record is in use. Every database
''' call uses the shared Connect connection, and errors are shown in a message box instead of being
''' rethrown.
''' </summary>
Public Class frm_hr_blood_master
    Dim id As Integer
    Dim mydst As DataSet
    ''' <summary>
    ''' Id of the record being edited. A value of 0 means the form holds a new record. Clear_form
    ''' resets it to 0, and grid selection sets it from the current row.
    ''' </summary>
    Public blood_id As Integer
    Sub load_blood_master()
        Try
            mydst = New DataSet
            Dim Str As String = "load_hr_blood_master"
            Dim cmd As New SqlClient.SqlCommand(Str, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            Dim mya As New SqlClient.SqlDataAdapter(cmd)
            mya.Fill(mydst, "load_hr_blood_master")
            ' The grid binds through DataMember to the named table. The hidden id column stays in
            ' each row so SelectionChanged can still read it.
            DataGridView1.DataSource = mydst
            DataGridView1.DataMember = "load_hr_blood_master"
            DataGridView1.Columns("blood_master_id").Visible = False
            ' Runs after binding, so any row the grid selected while binding does not leave the
            ' form editing that row. blood_id goes back to 0.
            Clear_form()


        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Sub

    Sub update_item_code_type()
        Try

            Dim Str As String = "update_hr_blood_master"
            Dim cmd As New SqlClient.SqlCommand(Str, Connect)


            cmd.CommandType = CommandType.StoredProcedure
            ' One call serves both insert and update. The messages below treat an id of 0 as an
            ' insert.
            cmd.Parameters.AddWithValue("@blood_master_id", blood_id)
            cmd.Parameters.AddWithValue("@blood_en_name", txt_type_name.Text)
            cmd.Parameters.AddWithValue("@blood_ar_name", txt_other_name.Text)

            cmd.ExecuteNonQuery()

            ' blood_id still holds the value that was sent, because the reload that clears it
            ' comes later.
            If blood_id = 0 Then
                MsgBox("Successfully inserted record", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Else
                MsgBox("Successfully updated record", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            End If

            load_blood_master()
            Clear_form()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub frm_hr_blood_master_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Skips loading in the designer so the stored procedure is not run there.
        If Me.DesignMode Then
            Exit Sub
        End If
        load_blood_master()
    End Sub

    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView1.SelectionChanged

        ' CurrentRow is Nothing when the grid is empty or has no current row, so nothing is copied
        ' into the form then.
        If IsNothing(DataGridView1.CurrentRow) = False Then

            With DataGridView1.CurrentRow
                blood_id = .Cells("blood_master_id").Value
                ' IsNull turns a missing name into "" before it reaches the text box.
                txt_type_name.Text = IsNull(.Cells("blood_en_name").Value, "")
                txt_other_name.Text = IsNull(.Cells("blood_ar_name").Value, "")

            End With
        End If

    End Sub
    Sub Clear_form()
        blood_id = 0

        txt_type_name.Text = ""
        txt_other_name.Text = ""
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles btn_clear_record.Click
        Clear_form()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs)
        If blood_id = 0 Then
            update_item_code_type()

        End If


    End Sub
    ''' <summary>
    ''' Runs the check procedure with checktype "doublicateename" and reads en_name and ar_name from
    ''' the first returned row as counts. The English name is tested first, so only one message
    ''' appears. For example, en_name 0 and ar_name 2 warns about the other name, focuses that box
    ''' and returns True. An error also returns True, which blocks the save.
    ''' </summary>
    Function check_doublicate_name() As Boolean
        Try
            Dim Str As String = "check_hr_blood_master"
            Dim cmd As New SqlClient.SqlCommand(Str, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@blood_master_id", blood_id)
            cmd.Parameters.Add("@blood_en_name", txt_type_name.Text)
            cmd.Parameters.Add("@blood_ar_name", txt_other_name.Text)
            cmd.Parameters.Add("@checktype", "doublicateename")
            Dim adp As New SqlClient.SqlDataAdapter(cmd)
            Dim dst As New DataSet
            adp.Fill(dst, "check_hr_blood_master")
            If dst.Tables(0).Rows.Count > 0 Then
                If dst.Tables(0).Rows(0)("en_name") > 0 Then
                    MsgBox("This name " & txt_type_name.Text & " is already exist.", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    txt_type_name.Focus()

                    Return True
                End If
                If dst.Tables(0).Rows(0)("ar_name") > 0 Then
                    MsgBox("This name  " & txt_other_name.Text & " is already exist.", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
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
    ''' Uses the same procedure with checktype "used". It returns True when used_counter is above 0,
    ''' and also on any error, so a failed check keeps the record from being deleted.
    ''' </summary>
    Public Function check_used_type() As Boolean


        Try
            Dim Str As String = "check_hr_blood_master"
            Dim cmd As New SqlClient.SqlCommand(Str, Connect)
            cmd.CommandType = CommandType.StoredProcedure

            cmd.Parameters.Add("@blood_master_id", blood_id)
            cmd.Parameters.Add("@blood_en_name", txt_type_name.Text)
            cmd.Parameters.Add("@blood_ar_name", txt_other_name.Text)
            cmd.Parameters.Add("@checktype", "used")
            Dim adp As New SqlClient.SqlDataAdapter(cmd)
            Dim dst As New DataSet
            adp.Fill(dst, "check_hr_blood_master")
            If dst.Tables(0).Rows.Count > 0 Then
                If dst.Tables(0).Rows(0)("used_counter") > 0 Then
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

        ' Only the English name is required here. The Validated handler copies it into the other
        ' name when that box is empty.
        If txt_type_name.Text = "" Then
            MsgBox("Please,fill blood name", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            txt_type_name.Focus()

            Exit Sub
        End If
        If check_doublicate_name() = True Then
            Exit Sub
        End If
        update_item_code_type()
    End Sub

    ''' <summary>
    ''' Deletes by the id passed in. It does not reload the grid or clear the form; the caller does
    ''' that.
    ''' </summary>
    Sub delete_inv_price_list_types(ByVal blood_master_id As Integer)
        Try


            Dim Str As String = "delete_hr_blood_master"
            Dim cmd As New SqlClient.SqlCommand(Str, Connect)

            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@blood_master_id", blood_master_id)
            cmd.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)

        End Try

    End Sub
    Private Sub btn_delete_record_Click(sender As Object, e As EventArgs) Handles btn_delete_record.Click
        ' With no selected record there is nothing to delete.
        If blood_id = 0 Then

            Exit Sub
        End If
        If MsgBox("are you sure you want to delete selected type?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = DialogResult.Yes Then
            ' A record reported as used is not deleted.
            If check_used_type() Then
                If MsgBox("This blood is already used you can not delete it !", MsgBoxStyle.OkOnly, MessageBoxIcon.None) = DialogResult.Yes Then
                    btn_update_record_Click(sender, New System.EventArgs)
                    load_blood_master()
                End If


            Else
                delete_inv_price_list_types(blood_id)
                ' The reload clears the form and resets blood_id to 0, so a second delete click
                ' does nothing until a row is selected.
                load_blood_master()
                MsgBox("successfully deleted", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            End If

        End If
    End Sub

    Private Sub txt_type_name_Validated(sender As Object, e As EventArgs) Handles txt_type_name.Validated
        ' Fills the other name only when it is empty, so a name the user typed there is never
        ' overwritten.
        If txt_other_name.Text = "" Then
            txt_other_name.Text = txt_type_name.Text
        End If
    End Sub
End Class
