' Maintains a list of price list types: a grid shows every row from a stored procedure,
' double-clicking a row loads it into the edit boxes, and Save, Delete and Clear act on it. The
' field price_list_type_id is the shared state, where 0 means a new record and any other value is
' the row being edited. Save checks for a blank name and a duplicate name before it writes. Delete
' asks first, then checks whether the type is in use; a used type can only be deactivated.
Option Explicit On
Imports System.Data.SqlClient
Public Class frm_price_list_type
    Dim id As Integer
    Dim mydst As DataSet
    ''' <summary>
    ''' Set by delete_inv_price_list_types and read by the delete button handler right after, so the
    ''' caller knows whether the delete threw.
    ''' </summary>
    Dim delete_failed As Boolean
    Public price_list_type_id As Integer

    Sub load_price_list_type()
        Try
            ' A new DataSet on each load, so rows from the last load do not stay in the grid.
            mydst = New DataSet
            Dim sql As String = "load_inv_price_list_types"
            Dim cmd As SqlCommand = New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            Dim da As SqlDataAdapter = New SqlDataAdapter(cmd)
            da.Fill(mydst, "load_inv_price_list_types")
            DataGridView1.DataSource = mydst
            DataGridView1.DataMember = "load_inv_price_list_types"
            ' These column names must be in the procedure's result; if one is missing, the error
            ' is caught and shown below.
            DataGridView1.Columns("price_list_type_id").Visible = False
            DataGridView1.Columns("active").Visible = False
            ' Sets price_list_type_id back to 0 after each reload, so the next Save inserts unless
            ' a row is double-clicked again.
            Clear_form()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)

        End Try

    End Sub

    Sub update_item_code_type()
        Try

            ' One procedure does both insert and update; price_list_type_id tells it which, with 0
            ' meaning insert.
            Dim sql As String = "update_inv_price_list_types"
            Dim cmd As SqlCommand = New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@price_list_type_id", price_list_type_id)
            cmd.Parameters.Add("@price_list_type_en_name", txt_type_name.Text)
            cmd.Parameters.Add("@price_list_type_ar_name", txt_other_name.Text)
            cmd.Parameters.Add("@active", chk_active.Checked)
            ' ExecuteNonQuery needs Connect to be open already; Fill on a closed connection opens
            ' and closes it by itself.
            cmd.ExecuteNonQuery()
            If price_list_type_id = 0 Then
                MsgBox("Successfully inserted record", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Else
                MsgBox("Successfully updated record", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            End If
            load_price_list_type()
            Clear_form()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Sub

    Private Sub frm_price_list_type_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Stops database calls while the form is shown in the designer.
        If DesignMode = False Then
            load_price_list_type()
        End If

    End Sub

    Private Sub DataGridView1_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridView1.DoubleClick
        If IsNothing(DataGridView1.CurrentRow) = False Then
            With DataGridView1.CurrentRow
                ' This is the only place a nonzero id comes from, so Save turns into an update and
                ' Delete is enabled.
                price_list_type_id = .Cells("price_list_type_id").Value

                txt_type_name.Text = IsNull(.Cells("price_list_type_en_name").Value, "")
                txt_other_name.Text = IsNull(.Cells("price_list_type_ar_name").Value, "")
                chk_active.Checked = IsNull(.Cells("active").Value, 1)
            End With
        End If
    End Sub
    ' clear button
    Sub Clear_form()
        price_list_type_id = 0
        txt_type_name.Text = ""
        txt_other_name.Text = ""
        chk_active.Checked = True
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_clear_record.Click
        Clear_form()
    End Sub

 
    ''' <summary>
    ''' Does nothing unless price_list_type_id is 0, so here only inserts happen.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If price_list_type_id = 0 Then
            update_item_code_type()
        End If

    End Sub
    Public Function check_doublicate_name() As Boolean
        Try

            Dim sql As String = "check_inv_price_list_types"
            Dim cmd As SqlCommand = New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@price_list_type_id", price_list_type_id)
            cmd.Parameters.Add("@price_list_type_en_name", txt_type_name.Text)
            cmd.Parameters.Add("@price_list_type_ar_name", txt_other_name.Text)

            ' Tells the shared check procedure to count name clashes; check_used_type passes
            ' "used" to the same procedure.
            cmd.Parameters.Add("@checktype", "doublicateename")
            Dim da As SqlDataAdapter = New SqlDataAdapter(cmd)
            Dim mydst As DataSet = New DataSet
            da.Fill(mydst, "check_inv_price_list_types")

            If mydst.Tables(0).Rows.Count > 0 Then
                ' The English name is checked first, so if both names clash, only the English one
                ' is reported and focused.
                If mydst.Tables(0).Rows(0)("en_name") > 0 Then
                    MsgBox("This name " + txt_type_name.Text + " is already exist.", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    txt_type_name.Focus()
                    Return True

                ElseIf mydst.Tables(0).Rows(0)("ar_name") > 0 Then
                    MsgBox("This name  " + txt_other_name.Text + " is already exist.", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    txt_other_name.Focus()
                    Return True
                End If

            End If
            ' If the check throws, the error is shown and the function returns True, so
            ' Save does not go ahead.
            Return False
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            Return True
        End Try
    End Function

    Public Function check_used_type() As Boolean
        Try

            Dim sql As String = "check_inv_price_list_types"
            Dim cmd As SqlCommand = New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@price_list_type_id", price_list_type_id)
            cmd.Parameters.Add("@checktype", "used")
            Dim da As SqlDataAdapter = New SqlDataAdapter(cmd)
            Dim mydst As DataSet = New DataSet
            da.Fill(mydst, "check_inv_price_list_types")

            If mydst.Tables(0).Rows.Count > 0 Then
                ' Any count above zero, for example 3, means the type is in use, and Delete offers
                ' to deactivate it instead.
                If mydst.Tables(0).Rows(0)("used_counter") > 0 Then
                    Return True

                End If

            End If
            ' If the check throws, the error is shown and the function returns True, so the
            ' caller does not treat the type as unused.
            Return False
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            Return True
        End Try
    End Function
    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click
        ' Only the English name is required; an empty other name is filled in by
        ' txt_type_name_Validated when focus leaves the name box.
        If txt_type_name.Text = "" Then
            MsgBox("Please,fill type name", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            txt_type_name.Focus()
            Return
        End If
        If check_doublicate_name() = False Then
            update_item_code_type()
        End If

    End Sub

    ''' <summary>
    ''' The parameter hides the field of the same name, so the id passed in is the one deleted.
    ''' </summary>
    Sub delete_inv_price_list_types(price_list_type_id As Integer)
        delete_failed = False
        Try
            Dim sql As String = "delete_inv_price_list_types"
            Dim cmd As SqlCommand = New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@price_list_type_id", price_list_type_id)
          
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            delete_failed = True
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Sub

    Private Sub btn_delete_record_Click(sender As Object, e As EventArgs) Handles btn_delete_record.Click
        ' An id of 0 means no row was loaded from the grid, so there is nothing to delete.
        If price_list_type_id = 0 Then Exit Sub
        If MsgBox("are you sure you want to delete selected type?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = DialogResult.Yes Then
            If check_used_type() = True Then
                If MsgBox("This type is already used you can not delete it,but you can deactivate. are you want to activate it", MsgBoxStyle.YesNo, MessageBoxIcon.None) = DialogResult.Yes Then
                    ' Deactivates through the normal Save path, so the duplicate check and the
                    ' update procedure run with the loaded names and the new active flag.
                    chk_active.Checked = False
                    btn_update_record_Click(sender, New System.EventArgs())
                    load_price_list_type()
                    Exit Sub

                End If

            Else
                delete_inv_price_list_types(price_list_type_id)
                ' A failed delete leaves the grid and form as they are and shows no success
                ' message.
                If delete_failed Then Exit Sub
                load_price_list_type()
                MsgBox("successfully deleted", MsgBoxStyle.OkOnly, MessageBoxIcon.None)

            End If
        End If

    End Sub

    Private Sub txt_type_name_Validated(sender As Object, e As EventArgs) Handles txt_type_name.Validated
        ' Copies the English name only when the other name is empty, so a name the user typed is
        ' never overwritten.
        If txt_other_name.Text = "" Then
            txt_other_name.Text = txt_type_name.Text
        End If
    End Sub
End Class
