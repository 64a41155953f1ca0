' Maintains a master list of item code types through a grid and an edit form, with every read and
' write going through stored procedures on the shared Connect connection. Loading fills the grid
' and clears the form. Double-clicking a row copies it into the form and sets item_code_type_id,
' which the save, duplicate check, used check and delete all read. Saving needs a non-empty name
' and a passed duplicate check. Deleting asks for confirmation, offers deactivation instead when
' the type is in use, and reloads the grid only when the delete succeeds.
Imports System.Data.SqlClient

Public Class frm_item_code_type_master
    Private id As Integer
    Public Sub load_item_code_types()
        Try
            Dim query As String = "load_inv_item_code_master_types"
            Dim cmd As New SqlCommand(query, Connect)
            cmd.CommandType = CommandType.StoredProcedure

            Dim da As New SqlDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds, "load_inv_item_code_master_types")
            ' The grid binds to the named table inside the DataSet, so DataMember must match the
            ' table name given to Fill.
            DataGridView1.DataSource = ds
            DataGridView1.DataMember = "load_inv_item_code_master_types"
            ' The hidden columns still hold values, and the double-click handler reads both the id
            ' and the active flag from them.
            DataGridView1.Columns("item_code_master_type_id").Visible = False
            DataGridView1.Columns("active").Visible = False
            ' Reloading also resets the form, so after any reload the next save starts as a new
            ' record.
            Clear_form()
        Catch ex As Exception
            MsgBox(ex, , MessageBoxIcon.Error)
        End Try
    End Sub
    Sub update_item_code_type()
        Try
            Dim query As String = "update_inv_item_code_master_types"
            Dim cmd As New SqlCommand(query, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            ' One procedure serves both inserts and updates. The message below treats id 0 as an
            ' insert and any other id as an update of that row.
            cmd.Parameters.Add("@item_code_master_type_id", SqlDbType.Int).Value = item_code_type_id
            cmd.Parameters.Add("@item_code_type_en_name", SqlDbType.NVarChar).Value = txt_type_name.Text
            cmd.Parameters.Add("@item_code_type_ar_name", SqlDbType.NVarChar).Value = txt_other_name.Text
            cmd.Parameters.Add("@active", SqlDbType.Bit).Value = chk_active.Checked
            cmd.ExecuteNonQuery()
            If item_code_type_id = 0 Then
                MsgBox("Successfully inserted record")
            Else
                MsgBox("Successfully updated record")
            End If

            load_item_code_types()
            Clear_form()
        Catch ex As Exception
            MsgBox(ex, , MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' The DesignMode guard keeps the designer from running the database query when it opens the
    ''' form.
    ''' </summary>
    Private Sub frm_item_code_type_master_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not Me.DesignMode Then

            load_item_code_types()
        End If
    End Sub
    ''' <summary>
    ''' Holds the selected row's id shared across handlers, with 0 meaning a new, unsaved record.
    ''' </summary>
    Public item_code_type_id As Integer
    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        If IsNothing(DataGridView1.CurrentRow) = False Then
            With DataGridView1.CurrentRow
                item_code_type_id = CInt(.Cells("item_code_master_type_id").Value)
                txt_type_name.Text = IsNull(.Cells("item_code_type_en_name").Value, "")
                txt_other_name.Text = IsNull(.Cells("item_code_type_ar_name").Value, "")
                chk_active.Checked = IsNull(.Cells("Active").Value, 1)
            End With
        End If
    End Sub

    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView1.SelectionChanged

    End Sub
    Sub Clear_form()
        ' Setting the id back to 0 makes the next save an insert rather than an overwrite of the
        ' last selected row.
        item_code_type_id = 0
        txt_type_name.Text = ""
        txt_other_name.Text = ""
        chk_active.Checked = True
    End Sub
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles btn_clear_record.Click
        Clear_form()
    End Sub
    Public Function check_doublicate_name() As Boolean
        Try
            Dim query As String = "check_inv_item_code_master_types"
            Dim cmd As New SqlCommand(query, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@item_code_master_type_id", SqlDbType.Int).Value = item_code_type_id
            cmd.Parameters.Add("@item_code_type_en_name", SqlDbType.NVarChar).Value = txt_type_name.Text
            cmd.Parameters.Add("@item_code_type_ar_name", SqlDbType.NVarChar).Value = txt_other_name.Text
            ' This checktype value picks the duplicate-name mode of the same procedure that
            ' check_used_type calls with "used".
            cmd.Parameters.Add("@checktype", SqlDbType.NVarChar).Value = "doublicateename"
            Dim da As New SqlDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds, "check_inv_item_code_master_types")
            If ds.Tables(0).Rows.Count > 0 Then
                ' The procedure returns separate match counts for each name. For example, en_name
                ' 0 and ar_name 2 still shows the message and returns True, which blocks the save.
                If ds.Tables(0).Rows(0)("en_name") > 0 Then
                    MsgBox("This name is already exist.")
                    txt_type_name.Focus()
                    Return True
                End If
                If ds.Tables(0).Rows(0)("ar_name") > 0 Then
                    MsgBox("This name is already exist.")
                    txt_type_name.Focus()
                    Return True
                End If
            End If
            Return False
        Catch ex As Exception
            MsgBox(ex, , MessageBoxIcon.Error)
            ' Returning True on an error makes the save handler treat the failure as a duplicate,
            ' so nothing is written.
            Return True
        End Try
    End Function
    Public Function check_used_type() As Boolean
        Try
            Dim query As String = "check_inv_item_code_master_types"
            Dim cmd As New SqlCommand(query, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@item_code_master_type_id", SqlDbType.Int).Value = item_code_type_id
            cmd.Parameters.Add("@checktype", SqlDbType.NVarChar).Value = "used"
            Dim da As New SqlDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds, "check_inv_item_code_master_types")
            If ds.Tables(0).Rows.Count > 0 Then
                ' Any positive used_counter, for example 1, marks the type as referenced
                ' elsewhere, so the delete handler will not remove it.
                If ds.Tables(0).Rows(0)("used_counter") > 0 Then

                    Return True
                End If

            End If
            Return False
        Catch ex As Exception
            MsgBox(ex, , MessageBoxIcon.Error)
            ' On an error the type counts as used, so the delete handler offers deactivation
            ' instead of deleting.
            Return True
        End Try
    End Function
    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click
        If txt_type_name.Text = "" Then
            MsgBox("Please,fill type name")
            txt_type_name.Focus()
            Exit Sub
        End If
        If check_doublicate_name() = False Then
            update_item_code_type()
        End If
    End Sub
    ''' <summary>
    ''' Set by the delete routine because that routine returns no value. The delete button reads it
    ''' to decide whether to reload the grid.
    ''' </summary>
    Private delete_failed As Boolean
    Sub delete_item_code_master_type_id(item_code_master_type_id As Integer)
        delete_failed = False
        Try
            Dim query As String = "delete_inv_item_code_master_types"
            Dim cmd As New SqlCommand(query, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@item_code_master_type_id", SqlDbType.Int).Value = item_code_master_type_id
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            delete_failed = True
            MsgBox(ex, , MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub btn_delete_record_Click(sender As Object, e As EventArgs) Handles btn_delete_record.Click
        ' With id 0, no saved row is selected, so there is nothing to delete.
        If item_code_type_id = 0 Then
            Exit Sub
        End If
        If MsgBox("are you sure you want to delete selected type?", MsgBoxStyle.YesNo) = vbYes Then
            If check_used_type() = True Then
                If MsgBox("This type is already used you can not delete it,but you can deactivate. are you want to activate it", MsgBoxStyle.YesNo) = vbYes Then

                    ' Unchecking active and then calling the save handler runs the same name
                    ' validation and duplicate check as a manual save before the update is sent.
                    chk_active.Checked = False
                    btn_update_record_Click(sender, New EventArgs)
                    load_item_code_types()

                    Exit Sub
                Else
                    Exit Sub
                End If
            End If
            delete_item_code_master_type_id(item_code_type_id)
            ' After a failed delete, the grid and the form are left as they are, so the user can
            ' see the row that was not removed.
            If delete_failed Then
                Exit Sub
            End If
            load_item_code_types()
            MsgBox("successfully deleted")
        End If
    End Sub

    Private Sub txt_type_name_Validated(sender As Object, e As EventArgs) Handles txt_type_name.Validated
        ' Validated fires after focus leaves the English name box. The other-name box gets the
        ' English name only while it is still empty, so a typed value is never overwritten.
        If txt_other_name.Text = "" Then
            txt_other_name.Text = txt_type_name.Text
        End If
    End Sub
End Class
