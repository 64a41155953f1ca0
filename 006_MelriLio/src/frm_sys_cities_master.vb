' Maintains city records in a form. Countries fill cmb_country and branches fill
' cmb_branch_master, and the grid lists the cities of the selected country through stored
' procedures on the shared Connect connection. Double-clicking a grid row copies it into the
' editor and sets city_id, and Clear_form resets city_id to "0". A save checks the name, the
' country and duplicates, writes through update_sys_city_master, then reloads the grid, which
' clears the editor again. The country list must be bound before the city list, because the cities
' are filtered by cmb_country.SelectedValue.
Imports System.Data.SqlClient
Public Class frm_sys_cities_master
    ''' <summary>
    ''' Key of the city in the editor, held as a string. It is "0" after Clear_form, and the save
    ''' message and the area link read that as nothing selected. A grid double-click sets it from
    ''' the row.
    ''' </summary>
    Public city_id As String


    ''' <summary>
    ''' Binding cmb_country can raise SelectedValueChanged, and the handler at the end of the class
    ''' reloads the city grid only once the selected value is numeric.
    ''' </summary>
    Public Function load_countries_master()
        Try

            Dim SQL As String = "load_sys_country_master"
            Dim SQL_Command As New SqlCommand(SQL, Connect)
            SQL_Command.CommandType = CommandType.StoredProcedure
            Dim da As New SqlDataAdapter(SQL_Command)
            Dim ds = New DataSet()
            ' The table is named after the procedure so the next line can pick it out of the
            ' DataSet by that name.
            da.Fill(ds, "load_sys_country_master")
            cmb_country.DataSource = ds.Tables("load_sys_country_master")
            cmb_country.DisplayMember = "country_en_name"
            cmb_country.ValueMember = "country_id"

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Function


    ''' <summary>
    ''' Fetches the cities of the selected country and shows five columns. It always ends with
    ''' Clear_form, so any reload discards unsaved edits and resets city_id to "0".
    ''' </summary>
    Public Sub load_city_master()
        Try
            Dim ds As New DataSet
            Dim SQL As String = "load_sys_city_master"
            Dim SQL_Command As New SqlCommand(SQL, Connect)
            SQL_Command.CommandType = CommandType.StoredProcedure
            SQL_Command.Parameters.Add("@country_id", cmb_country.SelectedValue)
            Dim da As New SqlDataAdapter(SQL_Command)

            da.Fill(ds, "load_sys_city_master")
            DataGridView1.DataSource = ds
            DataGridView1.DataMember = "load_sys_city_master"

            ' All columns are hidden first, so key columns such as city_id, country_id and
            ' branch_master_id stay in the row for the double-click handler but are not shown.
            For Each col As DataGridViewColumn In DataGridView1.Columns
                col.Visible = False
            Next
            ' If the procedure returns no column of this name, this line throws and control goes
            ' to the Catch, which also skips Clear_form.
            DataGridView1.Columns("city_en_name").Visible = True
            DataGridView1.Columns("city_ar_name").Visible = True
            DataGridView1.Columns("city_prefix_code").Visible = True
            DataGridView1.Columns("active").Visible = True
            DataGridView1.Columns("branch").Visible = True

            Clear_form()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Sub

    ''' <summary>
    ''' Sends the editor fields together with city_id to a single procedure for both new and
    ''' existing cities.
    ''' </summary>
    Public Sub update_city_master()
        Try

            Dim SQL As String = "update_sys_city_master"
            Dim SQL_Command As New SqlCommand(SQL, Connect)

            With SQL_Command
                .CommandType = CommandType.StoredProcedure

                .Parameters.Add("@city_id", city_id)
                .Parameters.Add("@city_en_name", txt_city_name.Text)
                .Parameters.Add("@city_ar_name", txt_other_name.Text)
                .Parameters.Add("@city_prefix_code", txt_phone_prefix.Text)
                .Parameters.Add("@active", chk_active.Checked)
                .Parameters.Add("@country_id", cmb_country.SelectedValue)
                .Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)

                ' Unlike SqlDataAdapter.Fill, ExecuteNonQuery does not open a closed connection,
                ' so Connect must already be open here.
                .ExecuteNonQuery()

            End With
            ' city_id still holds the value that was sent, because the reload that resets it runs
            ' afterwards. For example, "0" gives the inserted message.
            If city_id = "0" Then
                Call MsgBox("Successfully inserted record", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Else
                Call MsgBox("Successfully updated record", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            End If

            Call load_city_master()
            ' Refreshes the city list held by the splash form's default instance so it sees the
            ' change.
            My.Forms.frmsplash.load_cities_master()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub frm_sys_cities_master_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        If DesignMode Then Exit Sub
        ' When cmb_country is disabled, no country list is loaded here, and the add-country button
        ' follows the same enabled state.
        If cmb_country.Enabled Then
            Call load_countries_master()
        End If
        load_sys_company_branches_list(company_master_id)
        Call load_city_master()

    End Sub

    ''' <summary>
    ''' Copies the first selected row into the editor, including the hidden key columns. The text
    ''' fields are filled before the combos are set.
    ''' </summary>
    Private Sub DataGridView1_DoubleClick(sender As Object, e As System.EventArgs) Handles DataGridView1.DoubleClick
        If DataGridView1.SelectedRows.Count > 0 Then
            Dim dr As DataGridViewRow = DataGridView1.SelectedRows(0)
            city_id = dr.Cells("city_id").Value
            txt_city_name.Text = IsNull(dr.Cells("city_en_name").Value, "")
            txt_other_name.Text = IsNull(dr.Cells("city_ar_name").Value, "")
            txt_phone_prefix.Text = IsNull(dr.Cells("city_prefix_code").Value, "")
            chk_active.Checked = IsNull(dr.Cells("active").Value, 1)
            ' The grid lists only the selected country's cities, so this value usually does not
            ' change. A different value would raise SelectedValueChanged, whose reload and
            ' Clear_form would wipe the fields just filled.
            cmb_country.SelectedValue = IsNull(dr.Cells("country_id").Value, 0)
            cmb_branch_master.SelectedValue = IsNull(dr.Cells("branch_master_id").Value, 0)
        End If

    End Sub

    Private Sub DataGridView1_SelectionChanged(sender As Object, e As System.EventArgs) Handles DataGridView1.SelectionChanged

    End Sub
    ''' <summary>
    ''' Resets only the key, the texts and the checkbox. The country and branch combos keep their
    ''' current selection.
    ''' </summary>
    Sub Clear_form()
        city_id = "0"
        txt_city_name.Text = ""
        txt_other_name.Text = ""
        ' The integer 0 is converted to the text "0".
        txt_phone_prefix.Text = 0
        chk_active.Checked = True
    End Sub


    Private Sub ToolStripButton5_Click(sender As System.Object, e As System.EventArgs) Handles btn_clear_record.Click


        Call clear_form()

    End Sub

    ''' <summary>
    ''' Checks run in order: an empty name, then no country, then a duplicate lookup. Any failure
    ''' stops the save before the database is written.
    ''' </summary>
    Private Sub btn_update_record_Click(sender As System.Object, e As System.EventArgs) Handles btn_update_record.Click
        If txt_city_name.Text = "" Then
            MsgBox("Please,enter city name !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Exit Sub
        End If

        If IsNothing(cmb_country.SelectedValue) Then
            MsgBox("Please,select country !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            cmb_country.Focus()
            Exit Sub
        End If

        If check_doublicate_name() = True Then
            Exit Sub
        End If

        Call update_city_master()

    End Sub


    ''' <summary>
    ''' Returns True when the save must be blocked. That happens when the first result row reports a
    ''' positive en_name count, otherwise a positive ar_name count, or when the lookup fails. An
    ''' empty result counts as no duplicate.
    ''' </summary>
    Function check_doublicate_name() As Boolean
        Try

            Dim SQL As String = "check_sys_city_master"
            Dim SQL_Command As New SqlCommand(SQL, Connect)
            SQL_Command.CommandType = CommandType.StoredProcedure
            SQL_Command.Parameters.Add("@city_id", city_id)
            SQL_Command.Parameters.Add("@city_en_name", txt_city_name.Text)
            SQL_Command.Parameters.Add("@city_ar_name", txt_other_name.Text)
            SQL_Command.Parameters.Add("@city_prefix_code", txt_phone_prefix.Text)
            ' The same procedure serves all three checks, and @checktype tells it which test to
            ' run.
            SQL_Command.Parameters.Add("@checktype", "doublicatename")
            SQL_Command.Parameters.Add("@country_id", cmb_country.SelectedValue)
            Dim da As New SqlDataAdapter(SQL_Command)
            Dim ds = New DataSet()
            da.Fill(ds, "check_sys_city_master")
            If ds.Tables(0).Rows.Count > 0 Then
                If ds.Tables(0).Rows(0)("en_name") > 0 Then
                    MsgBox("This name " & txt_city_name.Text & " is already exist.", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    txt_city_name.Focus()
                    Return True
                ElseIf ds.Tables(0).Rows(0)("ar_name") > 0 Then
                    MsgBox("This name  " & txt_other_name.Text & " is already exist.", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    txt_other_name.Focus()
                    Return True
                End If

            End If
            Return False
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            ' A failed lookup counts as a duplicate, so an error blocks the save.
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Like the name check, but it sends only the prefix. After an error it reaches its end without
    ''' a Return and so yields False.
    ''' </summary>
    Function check_doublicate_prefix_code() As Boolean
        Try

            Dim SQL As String = "check_sys_city_master"
            Dim SQL_Command As New SqlCommand(SQL, Connect)
            SQL_Command.CommandType = CommandType.StoredProcedure
            SQL_Command.Parameters.Add("@city_id", city_id)
            SQL_Command.Parameters.Add("@city_prefix_code", txt_phone_prefix.Text)
            SQL_Command.Parameters.Add("@checktype", "doublicateprefix")
            SQL_Command.Parameters.Add("@country_id", cmb_country.SelectedValue)
            Dim da As New SqlDataAdapter(SQL_Command)
            Dim ds = New DataSet()
            da.Fill(ds, "check_sys_city_master")
            If ds.Tables(0).Rows.Count > 0 AndAlso ds.Tables(0).Rows(0)("prefix_code") > 0 Then

                MsgBox("This prefix code " & txt_phone_prefix.Text & " is already exist.", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                txt_phone_prefix.Focus()
                Return True
            End If
            Return False
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function

    ''' <summary>
    ''' Asks the procedure whether the city is in use and returns True when the first row's used
    ''' value is positive. After an error it yields False, like the prefix check.
    ''' </summary>
    Function check_used_city() As Boolean
        Try

            Dim SQL As String = "check_sys_city_master"
            Dim SQL_Command As New SqlCommand(SQL, Connect)
            SQL_Command.CommandType = CommandType.StoredProcedure
            SQL_Command.Parameters.Add("@city_id", city_id)

            SQL_Command.Parameters.Add("@checktype", "used")
            SQL_Command.Parameters.Add("@country_id", cmb_country.SelectedValue)
            Dim da As New SqlDataAdapter(SQL_Command)
            Dim ds = New DataSet()
            da.Fill(ds, "check_sys_city_master")
            If ds.Tables(0).Rows.Count > 0 AndAlso ds.Tables(0).Rows(0)("used") > 0 Then

                MsgBox("This city " & txt_city_name.Text & " already used !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                txt_city_name.Focus()
                Return True
            End If
            Return False
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function

    Private Sub btn_delete_record_Click(sender As System.Object, e As System.EventArgs) Handles btn_delete_record.Click

        Try
            ' Nothing is deleted while no city is loaded into the editor. The string city_id is
            ' compared with the number 0.
            If city_id = 0 Then Exit Sub
            Call delete_inv_city_master(city_id)

        Catch ex As SqlException
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the area form fixed to this city. Its city list is loaded before SelectedValue is set,
    ''' so the value can match an item, and the areas are loaded after the city is selected.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If city_id = "0" Then
            MsgBox("Please,select city from grid to modify selected city area !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Exit Sub
        End If

        Dim frm As New frm_sys_area_master
        With frm
            .cmb_city.Enabled = False
        End With
        frm.load_cities_master()

        frm.cmb_city.SelectedValue = city_id
        frm.load_area_master()
        frm.ShowDialog()
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles btn_add_country.Click
        Dim frm As New frm_sys_country_master
        frm.ShowDialog()
        ' Reloads the countries after the modal dialog closes, so a country added there appears in
        ' the combo.
        Call load_countries_master()
    End Sub

    Private Sub cmb_country_EnabledChanged(sender As Object, e As System.EventArgs) Handles cmb_country.EnabledChanged
        btn_add_country.Enabled = cmb_country.Enabled
    End Sub

    Private Sub txt_city_name_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txt_city_name.Validating
        ' Runs when focus leaves the English name. It fills the other name from it only while the
        ' other name is empty.
        If txt_other_name.Text = "" Then txt_other_name.Text = txt_city_name.Text
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub cmb_country_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmb_country.SelectedIndexChanged

    End Sub

    Private Sub btn_find_record_Click(sender As System.Object, e As System.EventArgs) Handles btn_find_record.Click

    End Sub
    ''' <summary>
    ''' Binds the branches of the given company. The display column follows Selected_Language, and
    ''' the first branch is selected when any rows come back.
    ''' </summary>
    Public Sub load_sys_company_branches_list(company_master_id As Integer)
        Try
            Dim ds As New DataSet
            Dim SQL As String = "load_sys_branch_master"
            Dim SQL_Command As New SqlCommand(SQL, Connect)
            SQL_Command.CommandType = CommandType.StoredProcedure
            SQL_Command.Parameters.Add("@company_master_id", company_master_id)
            Dim da As New SqlDataAdapter(SQL_Command)
            da.Fill(ds, "load_sys_branch_master")
            cmb_branch_master.DataSource = ds.Tables("load_sys_branch_master")
            If Selected_Language = "arabic" Then
                cmb_branch_master.DisplayMember = "branch_master_ar_name"
            Else
                cmb_branch_master.DisplayMember = "branch_master_en_name"
            End If
            cmb_branch_master.ValueMember = "branch_master_id"
            If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
                cmb_branch_master.SelectedIndex = 0
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Sub

    Private Sub cmb_country_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cmb_country.SelectedValueChanged
        ' While the combo is binding, before ValueMember takes effect, SelectedValue can be the
        ' whole row object. This check limits reloads to real country keys.
        If IsNumeric(cmb_country.SelectedValue) Then
            Call load_city_master()
        End If

    End Sub
End Class
