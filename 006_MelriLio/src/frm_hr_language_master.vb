' Maintains a list of languages, each with an English name and a second name, by calling stored
' procedures on the shared Connect connection. Loading fills a grid. Double-clicking a row copies
' its id and names into the text boxes and into the form-level language_master_id, which the save,
' duplicate check and delete then use. An id of 0 marks a new record, and Clear_form returns the
' form to that state. Saving requires a non-empty English name and a negative duplicate check
' before the update procedure runs and the grid reloads.
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Public Class frm_hr_language_master
    Dim id As Integer
    ''' <summary>
    ''' Holds the grid's data and is replaced by a new DataSet on every load, so the grid always
    ''' binds to freshly fetched rows.
    ''' </summary>
    Dim mydst As DataSet
    ''' <summary>
    ''' Id of the record being edited, where 0 means the text boxes describe a new record; a grid
    ''' double-click sets it and Clear_form resets it.
    ''' </summary>
    Public language_master_id As Integer = 0
    Public Sub load_hr_language_master()
        Try

            mydst = New DataSet
            Dim cmdtext As String = "load_hr_language_master"
            Dim mycmd As SqlClient.SqlCommand
            mycmd = New SqlClient.SqlCommand(cmdtext, Connect)
            mycmd.CommandType = CommandType.StoredProcedure

            Dim da As New SqlClient.SqlDataAdapter(mycmd)

            ' The grid binds by the table name given here, so its column names come straight from
            ' the procedure's result set.
            da.Fill(mydst, "load_hr_language_master")

            DataGridView1.DataSource = mydst
            DataGridView1.DataMember = "load_hr_language_master"

            ' The key column is only hidden, not removed, because the double-click handler still
            ' reads it from the row cells.
            DataGridView1.Columns.Item("language_master_id").Visible = False
            ' Every reload also clears the edit fields, so after any load language_master_id is
            ' back to 0.
            Clear_form()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    Public Sub update_hr_language_master()
        Try
            Dim cmdtext As String = "update_hr_language_master"
            Dim mycmd As New SqlClient.SqlCommand(cmdtext, Connect)
            mycmd.CommandType = CommandType.StoredProcedure
            ' The id is sent even when it is 0; the message below treats 0 as an insert and any
            ' other value as an update.
            mycmd.Parameters.Add("@language_master_id", language_master_id)
            mycmd.Parameters.Add("@language_en_name", txt_type_name.Text)
            mycmd.Parameters.Add("@language_ar_name", txt_other_name.Text)
            mycmd.ExecuteNonQuery()
            If language_master_id = 0 Then
                MsgBox("Successfully inserted record", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Else
                MsgBox("Successfully updated record", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            End If
            ' The load already calls Clear_form, so the call after it repeats the same reset.
            load_hr_language_master()
            Clear_form()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frm_hr_language_master_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Skips database access when the form is opened in the designer.
        If Me.DesignMode Then
            Return
        End If
        load_hr_language_master()
    End Sub

    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick


        ' With no current row nothing is copied, and the previous edit state stays as it was.
        If IsNothing(DataGridView1.CurrentRow) Then

        Else
            Dim row As DataGridViewRow = DataGridView1.CurrentRow

            ' Taking the id from the row points the next save and delete at this existing record.
            language_master_id = row.Cells.Item("language_master_id").Value
            txt_type_name.Text = IsNull(row.Cells.Item("language_en_name").Value, "")
            txt_other_name.Text = IsNull(row.Cells.Item("language_ar_name").Value, "")

        End If
    End Sub

    Public Sub Clear_form()

        language_master_id = 0
        txt_type_name.Text = ""
        txt_other_name.Text = ""


    End Sub
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles btn_clear_record.Click
        Clear_form()
    End Sub

    ''' <summary>
    ''' Returns True when saving must stop: on a clash with either name, or on any error while
    ''' checking.
    ''' </summary>
    Public Function check_doublicate_name() As Boolean

        Try

            Dim cmdtext As String
            cmdtext = "check_hr_language_master"

            Dim mycmd As New SqlClient.SqlCommand(cmdtext, Connect)
            mycmd.CommandType = CommandType.StoredProcedure

            mycmd.Parameters.Add("@language_master_id", language_master_id)
            mycmd.Parameters.Add("@language_en_name", txt_type_name.Text)
            mycmd.Parameters.Add("@language_ar_name", txt_other_name.Text)
            ' The same procedure serves check_used_hr_language_master; the checktype value selects
            ' which check it runs.
            mycmd.Parameters.Add("@checktype", "doublicateename")

            Dim da As New SqlClient.SqlDataAdapter(mycmd)
            Dim mydst As New DataSet
            da.Fill(mydst, "check_hr_language_master")

            ' An empty result counts as no duplicate. The English name is tested first, so only
            ' one message shows even when both names clash.
            If mydst.Tables(0).Rows.Count > 0 Then
                If mydst.Tables(0).Rows(0)("en_name") > 0 Then
                    MsgBox("This name " + txt_type_name.Text + " is already exist.", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    txt_type_name.Focus()
                    Return True
                End If
                If mydst.Tables(0).Rows(0)("ar_name") > 0 Then
                    MsgBox("This name  " + txt_other_name.Text + " is already exist.", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    txt_other_name.Focus()
                    Return True
                End If
            End If
            Return False
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
            ' An error blocks the save instead of letting a possible duplicate through.
            Return True
        End Try

    End Function

    Public Function check_used_hr_language_master() As Boolean

        Try

            Dim cmdtext As String
            cmdtext = "check_hr_language_master"

            Dim mycmd As New SqlClient.SqlCommand(cmdtext, Connect)
            mycmd.CommandType = CommandType.StoredProcedure

            mycmd.Parameters.Add("@language_master_id", language_master_id)
            mycmd.Parameters.Add("@language_en_name", txt_type_name.Text)
            mycmd.Parameters.Add("@language_ar_name", txt_other_name.Text)
            mycmd.Parameters.Add("@checktype", "used")


            Dim da As New SqlClient.SqlDataAdapter(mycmd)
            Dim mydst As New DataSet
            da.Fill(mydst, "check_hr_language_master")

            If mydst.Tables(0).Rows.Count > 0 Then
                ' Returns True when the first row's used_counter is above zero, for example 3.
                If mydst.Tables(0).Rows(0)("used_counter") > 0 Then
                    Return True
                End If
            End If
            Return False
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Function
    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click

        ' Only the English name is required, because validating it fills an empty second name.
        If txt_type_name.Text = "" Then
            MsgBox("Please,fill language name", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            txt_type_name.Focus()
            Exit Sub
        End If

        If check_doublicate_name() Then
            Exit Sub
        End If

        update_hr_language_master()
    End Sub

    ''' <summary>
    ''' The parameter shadows the field, so the id passed in is the one deleted; the reload
    ''' afterwards clears the form and resets the field to 0.
    ''' </summary>
    Sub delete_hr_language_master(ByVal language_master_id As Integer)
        Try
            Dim cmd As New SqlClient.SqlCommand("delete_hr_language_master", Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@language_master_id", language_master_id)
            cmd.ExecuteNonQuery()
            load_hr_language_master()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub btn_delete_record_Click(sender As Object, e As EventArgs) Handles btn_delete_record.Click

        ' An id of 0 means no existing record is selected, so there is nothing to delete.
        If language_master_id = 0 Then
            Exit Sub
        End If

        If MsgBox("are you sure you want to delete selected language?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = DialogResult.Yes Then
            delete_hr_language_master(language_master_id)

        End If
    End Sub

    Private Sub txt_type_name_Validated(sender As Object, e As EventArgs) Handles txt_type_name.Validated
        If txt_other_name.Text = "" Then
            ' For example, leaving "French" in the first box while the second is empty fills both
            ' boxes with "French".
            txt_other_name.Text = txt_type_name.Text
        End If
    End Sub

End Class
