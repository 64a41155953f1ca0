''' <summary>
''' Maintains the country table through stored procedures. Loading fills the grid and resets the
''' edit fields. Double-clicking a row copies it into those fields and stores its id in country_id.
''' Saving validates the name, runs two duplicate checks, then sends the fields to the update
''' procedure and reloads. country_id is the shared state: 0 means a new record, and any other value
''' is the row being edited; the save message, delete button and cities link all branch on it.
''' Currency choices are bound to the combo box, with the display column chosen by
''' Selected_Language.
''' </summary>
Public Class frm_sys_country_master
    Dim id As Integer
    Public country_id As Integer
    Sub load_country_master()
        Try
            Dim ds As New DataSet
            Dim sql = "load_sys_country_master"
            Dim cmd As New SqlClient.SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            Dim adp As New SqlClient.SqlDataAdapter(cmd)
            ' The table is named here so that the DataMember assignment below can bind the grid to
            ' it.
            adp.Fill(ds, "load_sys_country_master")
            Me.DataGridView1.DataSource = ds
            Me.DataGridView1.DataMember = "load_sys_country_master"
            ' Hidden columns stay in each row, so the double-click handler can still read
            ' country_id and active from them.
            DataGridView1.Columns("country_id").Visible = False
            DataGridView1.Columns("active").Visible = False
            DataGridView1.Columns("country_capital").Visible = False

            ' Clearing after every load means that a successful save also returns the form to the
            ' new-record state.
            Clear_form()

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Sub
    Sub update_country_master()
        Try
            Dim sql = "update_sys_country_master"
            Dim cmd As New SqlClient.SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            ' The same procedure serves both insert and update; a country_id of 0 tells it to
            ' insert, and the message below branches on that value too.
            cmd.Parameters.Add("@country_id", country_id)
            cmd.Parameters.Add("@country_en_name", txt_country_name.Text)
            cmd.Parameters.Add("@country_ar_name", txt_other_name.Text)
            cmd.Parameters.Add("@country_prefix_code", txt_phone_prefix.Text)
            cmd.Parameters.Add("@active", chk_active.Checked)
            ' The capital is always sent as 0 from this form.
            cmd.Parameters.Add("@country_capital", 0)
            ' SelectedValue comes from the currency_id ValueMember that load_currency_master sets.
            cmd.Parameters.Add("@currency_id", cmb_currency.SelectedValue)
            cmd.ExecuteNonQuery()
            If country_id = 0 Then
                MsgBox("Successfully inserted record")
            Else
                MsgBox("Successfully updated record")
            End If
            load_country_master()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub frm_sys_country_master_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Keeps the designer from calling the database when it hosts the form.
        If DesignMode = True Then Exit Sub
        load_country_master()
        load_currency_master()
    End Sub

    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        If IsNothing(DataGridView1.CurrentRow) Then Exit Sub
        Dim drow As DataGridViewRow
        drow = DataGridView1.CurrentRow
        ' The hidden key is copied first, so a later save updates this row instead of inserting a
        ' new one.
        Me.country_id = drow.Cells("country_id").Value
        Me.txt_country_name.Text = IsNull(drow.Cells("country_en_name").Value, "")
        Me.txt_other_name.Text = IsNull(drow.Cells("country_ar_name").Value, "")
        Me.txt_phone_prefix.Text = IsNull(drow.Cells("country_prefix_code").Value, "")
        ' A null active value falls back to 1, so the box shows as checked.
        Me.chk_active.Checked = IsNull(drow.Cells("active").Value, 1)
        Me.cmb_currency.SelectedValue = IsNull(drow.Cells("currency_id").Value, 0)
    End Sub
    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView1.SelectionChanged
    End Sub
    Sub Clear_form()
        country_id = 0
        txt_country_name.Text = ""
        txt_other_name.Text = ""
        ' The integer 0 converts to the text "0", so a new record starts with a prefix of "0"
        ' rather than an empty field.
        txt_phone_prefix.Text = 0
        ' New records start active. The currency combo is not reset and keeps its last selection.
        chk_active.Checked = True
    End Sub
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles btn_clear_record.Click
        Clear_form()
    End Sub

    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click
        ' Only an empty name is rejected; a name made only of spaces passes this check.
        If txt_country_name.Text = "" Then
            MsgBox("Please,enter country name !")
            Exit Sub
        End If
        ' The name check runs before the prefix check. Each one returns True both on a duplicate
        ' and on an error, so either outcome stops the save before any write.
        If check_doublicate_name() = True Then Exit Sub
        If check_doublicate_prefix_code() = True Then Exit Sub
        update_country_master()
    End Sub
    Function check_doublicate_name() As Boolean
        Try
            Dim sql = "check_sys_country_master"
            Dim cmd As New SqlClient.SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@country_id", country_id)
            cmd.Parameters.Add("@country_en_name", txt_country_name.Text)
            cmd.Parameters.Add("@country_ar_name", txt_other_name.Text)
            cmd.Parameters.Add("@country_prefix_code", txt_phone_prefix.Text)
            ' The checktype value picks which test the shared check procedure runs; this call
            ' sends all three text fields.
            cmd.Parameters.Add("@checktype", "doublicatename")
            Dim adp As New SqlClient.SqlDataAdapter(cmd)
            Dim ds As New DataSet
            adp.Fill(ds, "check_sys_country_master")
            If ds.Tables(0).Rows.Count > 0 Then
                ' en_name and ar_name are compared as counts. For example, en_name = 1 means
                ' another record has the same English name, so the user sees a message, focus
                ' moves to the field, and the function returns True.
                If ds.Tables(0).Rows(0).Item("en_name") > 0 Then
                    MsgBox("This name " & txt_country_name.Text & " is already exist.")
                    txt_country_name.Focus()
                    Return True
                End If
                If ds.Tables(0).Rows(0).Item("ar_name") > 0 Then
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
    Function check_doublicate_prefix_code() As Boolean
        Try
            Dim sql = "check_sys_country_master"
            Dim cmd As New SqlClient.SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@country_id", country_id)
            cmd.Parameters.Add("@country_prefix_code", txt_phone_prefix.Text)
            cmd.Parameters.Add("@checktype", "doublicateprefix")
            Dim adp As New SqlClient.SqlDataAdapter(cmd)
            Dim ds As New DataSet
            adp.Fill(ds, "check_sys_country_master")
            ' If the procedure returns no rows, the function reaches its end without a Return and
            ' yields the Boolean default False.
            If ds.Tables(0).Rows.Count > 0 Then
                If ds.Tables(0).Rows(0).Item("prefix_code") > 0 Then
                    MsgBox("This prefix code " & txt_phone_prefix.Text & " is already exist.")
                    txt_phone_prefix.Focus()
                    Return True
                End If
                Return False
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
            Return True
        End Try
    End Function

    Function check_used_country() As Boolean
        Try
            Dim sql = "check_sys_country_master"
            Dim cmd As New SqlClient.SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@country_id", country_id)
            ' Only the id is sent; the used mode checks whether other data refers to this country.
            cmd.Parameters.Add("@checktype", "used")
            Dim adp As New SqlClient.SqlDataAdapter(cmd)
            Dim ds As New DataSet
            adp.Fill(ds, "check_sys_country_master")
            If ds.Tables(0).Rows.Count > 0 Then
                If ds.Tables(0).Rows(0).Item("used") > 0 Then
                    MsgBox("This country " & txt_country_name.Text & " already used !")
                    txt_country_name.Focus()
                    Return True
                End If
                Return False
            End If

        Catch ex As Exception
            ' After showing the error, the function yields False by default, unlike the duplicate
            ' checks, which return True on failure.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function
    Private Sub btn_delete_record_Click(sender As Object, e As EventArgs) Handles btn_delete_record.Click
        Try
            ' Nothing happens until a row has been loaded by double-click. Only SqlException is
            ' caught here, so other errors propagate out of the handler.
            If country_id <> 0 Then
                delete_inv_country_master(country_id)
            End If
        Catch ex As SqlClient.SqlException
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If country_id = 0 Then
            MsgBox("Please,select country from grid to modify selected country cities!")
            Exit Sub
        End If
        ' The cities form is opened locked to this country. Its country list is loaded before
        ' SelectedValue is set, so the id can match a bound item, and its cities are loaded only
        ' after that.
        Dim frm = New frm_sys_cities_master
        frm.cmb_country.Enabled = False
        frm.load_countries_master()
        frm.cmb_country.SelectedValue = country_id
        frm.load_city_master()
        frm.ShowDialog()
        ' ShowDialog does not dispose the form when it closes, so it is disposed here.
        frm.Dispose()
    End Sub

    Private Sub txt_country_name_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txt_country_name.Validating
        ' When the user leaves the English name field, the name is copied into an empty other-name
        ' field, so that field has a value to send.
        If txt_other_name.Text = "" Then
            txt_other_name.Text = txt_country_name.Text
        End If
    End Sub

    Private Sub btn_add_country_Click(sender As Object, e As EventArgs) Handles btn_add_country.Click
    End Sub
    Function load_currency_master()
        Try
            Dim sql = "load_sys_currency_master"
            Dim cmd As New SqlClient.SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            Dim adp As New SqlClient.SqlDataAdapter(cmd)
            Dim ds As New DataSet
            adp.Fill(ds, "load_sys_currency_master")
            Me.cmb_currency.DataSource = ds.Tables("load_sys_currency_master")
            ' Only the display column changes with the language; ValueMember stays currency_id, so
            ' the ids from the grid and the save still match.
            If Selected_Language = "arabic" Then
                cmb_currency.DisplayMember = "currency_ar_name"
            Else
                cmb_currency.DisplayMember = "currency_en_name"
            End If
            cmb_currency.ValueMember = "currency_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub btn_find_record_Click(sender As Object, e As EventArgs) Handles btn_find_record.Click

    End Sub
End Class
