' Maintains currency denominations for each payment type: a combo lists the payment types, a grid
' lists the denominations of the selected type, and text boxes edit one denomination at a time.
' The public denomination_id field is the shared state between these steps. A grid double-click
' sets it to the row being edited, and Clear_form resets it to 0, which the save path treats as a
' new record. Saving runs in a fixed order: the button handler validates the input, runs two
' duplicate checks against one stored procedure, then calls update_denomination_master. That
' method saves, then reloads the grid, and the reload clears the form. Changing the payment type
' also reloads the grid.
Imports System.ComponentModel
Imports System.Data.SqlClient

Partial Public Class frm_sys_currency_denomination
     Dim id As Integer
    ''' <summary>
    ''' Identifies the denomination in the edit fields; 0 means nothing is loaded. It is sent to the
    ''' save, check and delete calls.
    ''' </summary>
    Public denomination_id As Integer



    ''' <summary>
    ''' Binds the payment-type combo to the rows returned for the current company and branch,
    ''' showing the Arabic or English name depending on Selected_Language.
    ''' </summary>
    Function load_currency_master()
        Try
            Dim sSql As String = "fill_cash_sys_payment_type_master"
            Dim objCommand As New SqlCommand(sSql, Connect)
            objCommand.CommandType = CommandType.StoredProcedure
            objCommand.Parameters.Add("@company_master_id", company_master_id)
            objCommand.Parameters.Add("@branch_master_id", branch_master_id)
            Dim da_payment_type_master As New SqlDataAdapter(objCommand)

            Dim ds_payment_type_master As New DataSet
            da_payment_type_master.Fill(ds_payment_type_master, "fill_cash_sys_payment_type_master")
            ' DataSource is assigned before ValueMember, so while binding, SelectedValue can
            ' briefly be a row object rather than an id. The IsNumeric guard in the
            ' SelectedIndexChanged handler relies on this.
            cmb_payment_type.DataSource = ds_payment_type_master.Tables("fill_cash_sys_payment_type_master")
            If Selected_Language = "arabic" Then
                cmb_payment_type.DisplayMember = "payment_type_ar_name"
            Else
                cmb_payment_type.DisplayMember = "payment_type_en_name"
            End If

            cmb_payment_type.ValueMember = "payment_type_id"

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Function

    ''' <summary>
    ''' Loads the denominations of the currently selected payment type into the grid. It ends with
    ''' Clear_form, so every reload, including the one after a save, resets denomination_id to 0.
    ''' </summary>
    Sub load_denomination_master()
        Try
            Dim ds_denomination_temp As New DataSet
            Dim sSql As String = "load_sys_currency_denomination"
            Dim objCommand As New SqlCommand(sSql, Connect)
            objCommand.CommandType = CommandType.StoredProcedure
            objCommand.Parameters.Add("@payment_type_id", cmb_payment_type.SelectedValue)
            Dim da_denomination As New SqlDataAdapter(objCommand)
            da_denomination.Fill(ds_denomination_temp, "load_sys_currency_denomination")
            DataGridView1.DataSource = ds_denomination_temp
            DataGridView1.DataMember = "load_sys_currency_denomination"
            ' The id columns are only hidden, not removed, because the double-click handler still
            ' reads them from the current row.
            DataGridView1.Columns("payment_type_id").Visible = False
            DataGridView1.Columns("denomination_id").Visible = False
            Clear_form()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Uses one procedure for both new and existing records. Only the message shown depends on
    ''' whether denomination_id is 0.
    ''' </summary>
    Sub update_denomination_master()
        Try
            Dim sSQL As String = ""
            sSQL = "update_sys_currency_denomination"
            Dim objCommand As New SqlCommand(sSQL, Connect)
            objCommand.CommandType = CommandType.StoredProcedure
            objCommand.Parameters.Add("@denomination_id", denomination_id)
            objCommand.Parameters.Add("@payment_type_id", cmb_payment_type.SelectedValue)
            objCommand.Parameters.Add("@denomination_en_name", txt_denom_name.Text)
            objCommand.Parameters.Add("@denomination_ar_name", txt_other_name.Text)
            ' The value is passed as the box's text, not as a number.
            objCommand.Parameters.Add("@denomination_value", txt_denom_value.Text)


            objCommand.ExecuteNonQuery()

            If denomination_id = 0 Then
                MsgBox("Successfully inserted record")
            Else
                MsgBox("Successfully updated record")
            End If

            ' Refreshes the grid so it shows the saved row. This also clears the form through
            ' Clear_form.
            load_denomination_master()

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frm_sys_currency_denomination_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Keeps the designer from running database calls when the form is opened at design time.
        If Not Me.DesignMode Then
            ' When the combo is disabled, its list is not loaded here, so the grid load below uses
            ' whatever value the combo already holds.
            If cmb_payment_type.Enabled = True Then
                load_currency_master()
            End If
            load_denomination_master()
        End If
    End Sub

    ''' <summary>
    ''' Copies the current grid row into the edit fields and sets denomination_id, so the next save
    ''' updates that row instead of inserting a new one.
    ''' </summary>
    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        If Not IsNothing(DataGridView1.CurrentRow) Then
            With DataGridView1.CurrentRow
                denomination_id = .Cells("denomination_id").Value
                txt_denom_name.Text = IsNull(.Cells("denomination_en_name").Value, "")
                txt_other_name.Text = IsNull(.Cells("denomination_ar_name").Value, "")
                txt_denom_value.Text = IsNull(.Cells("denomination_value").Value, "")
                ' The grid holds only rows of the selected payment type, so this assignment
                ' normally leaves the selection unchanged. If it did change, SelectedIndexChanged
                ' would reload the grid and clear the fields just filled.
                cmb_payment_type.SelectedValue = IsNull(.Cells("payment_type_id").Value, 0)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Resets the editor to a new-record state. The value box is set to 0, which the save handler
    ''' rejects, so a value must be entered before an insert.
    ''' </summary>
    Sub Clear_form()
        denomination_id = 0
        txt_denom_name.Text = ""
        txt_other_name.Text = ""
        txt_denom_value.Text = 0
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles btn_clear_record.Click
        Clear_form()
    End Sub

    ''' <summary>
    ''' Checks run in this order: name present, payment type selected, duplicate name, duplicate
    ''' value, then a value above zero.
    ''' </summary>
    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click

        If txt_denom_name.Text = "" Then
            MsgBox("Please,enter denomination name !")
            Exit Sub
        End If

        If IsNothing(cmb_payment_type.SelectedValue) Then
            MsgBox("Please,select currency !")
            cmb_payment_type.Focus()
            Exit Sub
        End If

        ' AndAlso skips the value query when the name check returns True. Both checks return True
        ' on a duplicate or on a query error, so either case stops the save.
        If check_doublicate_name() = False _
            AndAlso check_doublicate_denomination_value() = False Then

            ' This test runs only after both database checks. For example, a unique name with
            ' value 0 still costs two queries before it is rejected.
            If txt_denom_value.Value = 0 Then
                MsgBox("Sorry,denomination value should be more than 0 !")
                txt_denom_value.Focus()
                Exit Sub
            End If

            update_denomination_master()
        End If
    End Sub

    ''' <summary>
    ''' Calls the check procedure with checktype "doublicatename" and reads the en_name and ar_name
    ''' columns of its first row. Returns True, after a message and focus change, when either count
    ''' is above 0.
    ''' </summary>
    Function check_doublicate_name() As Boolean
        Try

            Dim sSql As String = "check_sys_currency_denomination"
            Dim objCommand As New SqlCommand(sSql, Connect)
            objCommand.CommandType = CommandType.StoredProcedure
            objCommand.Parameters.Add("@denomination_id", denomination_id)
            objCommand.Parameters.Add("@denomination_en_name", txt_denom_name.Text)
            objCommand.Parameters.Add("@denomination_ar_name", txt_other_name.Text)
            objCommand.Parameters.Add("@denomination_value", txt_denom_value.Text)
            objCommand.Parameters.Add("@checktype", "doublicatename")
            objCommand.Parameters.Add("@payment_type_id", cmb_payment_type.SelectedValue)
            Dim da_denomination_check As New SqlDataAdapter(objCommand)
            Dim ds_denomination_check As New DataSet
            da_denomination_check.Fill(ds_denomination_check, "check_sys_currency_denomination")
            If ds_denomination_check.Tables(0).Rows.Count > 0 Then
                ' The English name is tested first. If both names clash, only the English message
                ' is shown.
                If ds_denomination_check.Tables(0).Rows(0)("en_name") > 0 Then
                    MsgBox("This name " + txt_denom_name.Text + " is already exist.")
                    txt_denom_name.Focus()
                    Return True
                ElseIf ds_denomination_check.Tables(0).Rows(0)("ar_name") > 0 Then
                    MsgBox("This name  " + txt_other_name.Text + " is already exist.")
                    txt_other_name.Focus()
                    Return True
                End If
            End If
            Return False
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
            ' A failed check counts as a duplicate, which blocks the save.
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Same procedure with checktype "doublicatevalue" and no name parameters. Returns True when
    ''' the first row's denomination_value column is above 0, or when the query fails.
    ''' </summary>
    Function check_doublicate_denomination_value() As Boolean
        Try

            Dim sSql As String = "check_sys_currency_denomination"
            Dim objCommand As New SqlCommand(sSql, Connect)
            objCommand.CommandType = CommandType.StoredProcedure
            objCommand.Parameters.Add("@denomination_id", denomination_id)
            objCommand.Parameters.Add("@denomination_value", txt_denom_value.Text)
            objCommand.Parameters.Add("@checktype", "doublicatevalue")
            objCommand.Parameters.Add("@payment_type_id", cmb_payment_type.SelectedValue)
            Dim da_denomination_check As New SqlDataAdapter(objCommand)
            Dim ds_denomination_check As New DataSet
            da_denomination_check.Fill(ds_denomination_check, "check_sys_currency_denomination")
            If ds_denomination_check.Tables(0).Rows.Count > 0 Then
                If ds_denomination_check.Tables(0).Rows(0)("denomination_value") > 0 Then
                    MsgBox("This denomination value" + txt_denom_value.Text + " is already picked with another denomination under selected currency.")
                    txt_denom_value.Focus()
                    Return True
                End If
            End If
            Return False
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
            Return True
        End Try
    End Function

    Function check_used_denomination() As Boolean

    End Function

    Private Sub btn_delete_record_Click(sender As Object, e As EventArgs) Handles btn_delete_record.Click
        Try
            ' Deletion is attempted only when a record has been loaded by double-click. After
            ' Clear_form or a reload, the id is 0 and nothing happens.
            If denomination_id <> 0 Then
                delete_inv_denomination_master(denomination_id)
            End If
        Catch ex As SqlException
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the payment-type maintenance form modally. After it closes, both the combo and the
    ''' grid are reloaded so new or changed types appear.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles btn_add_country.Click
        Dim frm As New frm_sys_payment_type_master
        frm.ShowDialog()
        load_currency_master()
        load_denomination_master()
    End Sub

    Private Sub cmb_country_EnabledChanged(sender As Object, e As EventArgs) Handles cmb_payment_type.EnabledChanged
        ' Keeps the add-payment-type button enabled only while the combo is.
        btn_add_country.Enabled = cmb_payment_type.Enabled
    End Sub

    Private Sub txt_city_name_Validating(sender As Object, e As CancelEventArgs) Handles txt_denom_name.Validating
        ' When the English name box is validated, its text is copied into the other-name box, but
        ' only if that box is empty. Existing text is never overwritten.
        If txt_other_name.Text = "" Then
            txt_other_name.Text = txt_denom_name.Text
        End If
    End Sub

    Private Sub cmb_currency_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_payment_type.SelectedIndexChanged
        ' Skips the reload while SelectedValue is not yet a numeric id, for example during combo
        ' binding.
        If IsNumeric(cmb_payment_type.SelectedValue) Then load_denomination_master()
    End Sub
End Class
