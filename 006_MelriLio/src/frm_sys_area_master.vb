' Maintains area records, each belonging to a city, through stored procedures run on the shared
' connection Connect. On load the grid is filled and then the city combo is bound. Each later city
' selection reloads the grid, which also resets the edit fields. Double-clicking a grid row copies
' it into the edit fields and sets area_id. Saving validates the input, asks the database about
' duplicate names, then runs one procedure that either inserts or updates depending on whether
' area_id is 0.
Imports System.Data.SqlClient
Public Class frm_sys_area_master
    Dim id As Integer
    ''' <summary>
    ''' Key of the area being edited: 0 means the next save inserts a new record, any other value
    ''' updates that area. It is set by a grid double-click and reset to 0 by Clear_form.
    ''' </summary>
    Public area_id As Integer
    Public Function load_cities_master()
        Try

            Dim Command As String
            Command = "load_sys_city_master"
            Dim Cmd As New SqlClient.SqlCommand(Command, Connect)
            Cmd.CommandType = CommandType.StoredProcedure
            Dim Adapter As New SqlClient.SqlDataAdapter(Cmd)
            Dim Ds As New DataSet

            Adapter.Fill(Ds, "load_sys_city_master")

            Me.cmb_city.DataSource = Ds.Tables("load_sys_city_master")

            cmb_city.ValueMember = "city_id"
            ' Selected_Language picks which name column the combo shows; any value other than
            ' "arabic" falls back to the English name.
            If Selected_Language = "arabic" Then
                cmb_city.DisplayMember = "city_ar_name"
            Else
                cmb_city.DisplayMember = "city_en_name"
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.DefaultButton1, MessageBoxIcon.Stop)
        End Try
    End Function
    Public Sub load_area_master()
        Try
            Dim Myds As New DataSet
            Dim Command = "load_sys_area_master"
            Dim Cmd As New SqlClient.SqlCommand(Command, Connect)
            Cmd.CommandType = CommandType.StoredProcedure
            ' Filters the areas by the chosen city. During form load this runs before the city
            ' list is bound, so the combo may have no selected value yet.
            Cmd.Parameters.Add("@city_id", cmb_city.SelectedValue)

            Dim Adapter As New SqlClient.SqlDataAdapter(Cmd)
            Adapter.Fill(Myds, "load_sys_area_master")

            DataGridView1.DataSource = Myds
            DataGridView1.DataMember = "load_sys_area_master"
            ' The key and flag columns stay in the bound data so that the double-click handler can
            ' read them from the row, but they are hidden from the user.
            DataGridView1.Columns("city_id").Visible = False
            DataGridView1.Columns("country_id").Visible = False
            DataGridView1.Columns("area_id").Visible = False
            DataGridView1.Columns("active").Visible = False
            ' Every reload empties the edit fields and sets area_id back to 0, so after a save or
            ' a city change the form is back in insert mode.
            Clear_form()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.DefaultButton1, MessageBoxIcon.Stop)

        End Try
    End Sub

    Sub update_area_master()
        Try

            Dim Command As String
            Command = "update_sys_area_master"
            Dim Cmd As New SqlClient.SqlCommand(Command, Connect)
            Cmd.CommandType = CommandType.StoredProcedure
            ' One procedure serves both insert and update; the database side is given area_id to
            ' tell them apart.
            Cmd.Parameters.Add("@area_id", area_id)
            Cmd.Parameters.Add("@area_en_name", txt_area_name.Text)
            Cmd.Parameters.Add("@area_ar_name", txt_other_name.Text)
            Cmd.Parameters.Add("@active", chk_active.Checked)
            Cmd.Parameters.Add("@city_id", cmb_city.SelectedValue)
            Cmd.ExecuteNonQuery()
            ' area_id is read here before load_area_master clears it, so the message matches the
            ' operation that was just run.
            If area_id = 0 Then
                MsgBox("Successfully inserted record")
            Else
                MsgBox("Successfully updated record")
            End If
            load_area_master()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.DefaultButton1, MessageBoxIcon.Stop)
        End Try
    End Sub

    Private Sub frm_sys_area_master_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Skips database calls while the form is hosted in the designer. The city list is loaded
        ' only when the city combo is enabled.
        If Not Me.DesignMode Then
            load_area_master()
            If Me.cmb_city.Enabled Then
                load_cities_master()
            End If
        End If
    End Sub

    Private Sub DataGridView1_DockChanged(sender As Object, e As EventArgs) Handles DataGridView1.DockChanged

    End Sub

    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView1.SelectionChanged

    End Sub

    Sub Clear_form()
        area_id = 0
        txt_area_name.Text = ""
        txt_other_name.Text = ""
        ' A cleared form defaults new areas to active.
        chk_active.Checked = True
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles btn_clear_record.Click
        Clear_form()
    End Sub

    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click
        ' Checks run in this order: the English name is required, then a city is required, then
        ' the duplicate-name check runs against the database. Only if all of these pass is the
        ' save run.
        If txt_area_name.Text = "" Then
            MsgBox("Please,enter area name !")
            Exit Sub
        End If
        If IsNothing(cmb_city.SelectedValue) Then
            MsgBox("Please,select city !")
            cmb_city.Focus()
            Exit Sub
        End If
        Dim chk = check_doublicate_name()
        If chk = True Then
            Exit Sub
        Else
            update_area_master()
        End If
    End Sub

    Public Function check_doublicate_name() As Boolean
        Try
            Dim Command = "check_sys_area_master"
            Dim Cmd As New SqlClient.SqlCommand(Command, Connect)
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Parameters.Add("@area_id", area_id)
            Cmd.Parameters.Add("@area_en_name", txt_area_name.Text)
            Cmd.Parameters.Add("@area_ar_name", txt_other_name.Text)
            ' The "doublicatename" check type makes the procedure return en_name and ar_name
            ' counts for this city, excluding area_id.
            Cmd.Parameters.Add("@checktype", "doublicatename")
            Cmd.Parameters.Add("@city_id", cmb_city.SelectedValue)
            Dim Adapter As New SqlClient.SqlDataAdapter(Cmd)
            Dim Ds As New DataSet
            Adapter.Fill(Ds, "check_sys_area_master")
            If Ds.Tables(0).Rows.Count > 0 Then

                ' For example, en_name = 1 reports the English name as taken, focuses that box and
                ' returns True, so the ar_name count is never checked.
                If Ds.Tables(0).Rows(0)("en_name") > 0 Then
                    MsgBox("This name " & txt_area_name.Text & " is already exist.")
                    txt_area_name.Focus()
                    Return True
                End If
                If Ds.Tables(0).Rows(0)("ar_name") > 0 Then
                    MsgBox("This name  " & txt_other_name.Text & " is already exist.")
                    txt_other_name.Focus()
                    Return True
                End If

            End If
            Return False
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.DefaultButton1, MessageBoxIcon.Stop)
            ' Returning True on a failed check makes the caller skip the save rather than risk a
            ' duplicate.
            Return True

        End Try
    End Function

    Public Function check_used_area() As Boolean
        Try
            Dim Command = "check_sys_area_master"
            Dim Cmd As New SqlClient.SqlCommand(Command, Connect)
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Parameters.Add("@area_id", area_id)
            ' Same procedure as the duplicate check, run with the "used" check type; a used count
            ' above 0 returns True.
            Cmd.Parameters.Add("@checktype", "used")
            Cmd.Parameters.Add("@city", cmb_city.SelectedValue)
            Dim Adapter As New SqlClient.SqlDataAdapter(Cmd)
            Dim Ds As New DataSet
            Adapter.Fill(Ds, "check_sys_area_master")
            If Ds.Tables(0).Rows.Count > 0 Then
                If Ds.Tables(0).Rows(0)("used") > 0 Then
                    MsgBox("This area " & txt_area_name.Text & " already used !")
                    txt_area_name.Focus()
                    Return True
                End If
            End If
            Return False
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.DefaultButton1, MessageBoxIcon.Stop)
        End Try
    End Function

    Private Sub btn_delete_record_Click(sender As Object, e As EventArgs) Handles btn_delete_record.Click
        Try
            ' With no row loaded (area_id = 0) there is nothing to delete. Only SqlException is
            ' caught here.
            If area_id = 0 Then
                Exit Sub
            End If
            delete_inv_area_master(area_id)
        Catch ex As SqlException

            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Stop)
        End Try
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles btn_add_country.Click
        ' The city form runs modally and is disposed before the combo is reloaded, so cities added
        ' there show up in the list.
        Dim frm_city As New frm_sys_cities_master
        frm_city.ShowDialog()
        frm_city.Dispose()
        load_cities_master()
    End Sub

    Private Sub cmb_country_EnabledChanged(sender As Object, e As EventArgs) Handles cmb_city.EnabledChanged
        ' Keeps the add-city button usable only when a city can be chosen.
        btn_add_country.Enabled = cmb_city.Enabled
    End Sub

    Private Sub txt_area_name_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txt_area_name.Validating
        ' Leaving the English name box copies its text into the other-name box when that box is
        ' empty, so both names get a value.
        If txt_other_name.Text = "" Then
            txt_other_name.Text = txt_area_name.Text
        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        If IsNothing(DataGridView1.CurrentRow) Then Exit Sub
        Dim row = DataGridView1.CurrentRow
        ' Sets the key first, so a later save updates this row instead of inserting one.
        area_id = row.Cells("area_id").Value
        txt_area_name.Text = IsNull(row.Cells("area_en_name").Value, "")
        txt_other_name.Text = IsNull(row.Cells("area_ar_name").Value, "")
        chk_active.Checked = IsNull(row.Cells("active").Value, 1)
        ' The city is set last. If this changes the combo's selection, SelectedIndexChanged
        ' reloads the grid, and Clear_form then wipes the fields just filled.
        cmb_city.SelectedValue = IsNull(row.Cells("city_id").Value, 0)
    End Sub

    Private Sub cmb_city_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_city.SelectedIndexChanged
        ' IsNumeric ignores selection events raised while SelectedValue is still not a numeric
        ' key, such as during binding before ValueMember is set.
        If IsNumeric(cmb_city.SelectedValue) Then
            load_area_master()
        End If
    End Sub

    Private Sub btn_find_record_Click(sender As Object, e As EventArgs) Handles btn_find_record.Click

    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Me.Close()
    End Sub
End Class
