''' <summary>
''' Edits one address as a modal dialog, with cascading country, city and area lists loaded from
''' stored procedures over the shared Connect connection. Choosing a country reloads its cities, and
''' the new city list then reloads its areas through the SelectedValueChanged handlers. Saving first
''' checks the database for the same address, built by joining the lists' values and text fields.
''' Only when no match is found does it set DialogResult to OK. The caller sets object_id and
''' dst_object, which the delete and new-id helpers read.
''' </summary>
Public Class frm_sys_address_master
    Inherits myform
    ''' <summary>
    ''' Sent with the address id when deleting, so the procedure gets both the address and the
    ''' object it belongs to.
    ''' </summary>
    Public object_id As String
    ''' <summary>
    ''' Must hold a table named "address" with an address_id column before get_new_address_id is
    ''' called.
    ''' </summary>
    Public dst_object As DataSet
    ''' <summary>
    ''' Sent to the duplicate check. Clear_form sets it to "0", and it stays Nothing until then.
    ''' </summary>
    Private address_id As String
    ''' <summary>
    ''' Calls the procedure with no parameters and binds its rows to the type list, showing the
    ''' English name and keeping the id as the value.
    ''' </summary>
    Public Sub load_address_type()
        Try
            Dim str_select_command As String
            Dim cmd_select_command As SqlClient.SqlCommand
            Dim da_data_adapter As SqlClient.SqlDataAdapter
            Dim ds_data_set As DataSet
            str_select_command = "load_sys_address_object_type"
            cmd_select_command = New SqlClient.SqlCommand(str_select_command, Connect)
            cmd_select_command.CommandType = CommandType.StoredProcedure
            da_data_adapter = New SqlClient.SqlDataAdapter(cmd_select_command)
            ds_data_set = New DataSet
            da_data_adapter.Fill(ds_data_set, "load_sys_address_object_type")
            cmb_type.DataSource = ds_data_set.Tables("load_sys_address_object_type")
            cmb_type.DisplayMember = "address_type_en_name"
            cmb_type.ValueMember = "address_type_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Rebinding the country list raises its SelectedValueChanged event, which in turn reloads the
    ''' cities for whichever country ends up selected.
    ''' </summary>
    Public Sub load_country_master()
        Try
            Dim str_select_command As String
            Dim cmd_select_command As SqlClient.SqlCommand
            Dim da_data_adapter As SqlClient.SqlDataAdapter
            Dim ds_data_set As DataSet
            str_select_command = "load_sys_country_master"
            cmd_select_command = New SqlClient.SqlCommand(str_select_command, Connect)
            cmd_select_command.CommandType = CommandType.StoredProcedure
            da_data_adapter = New SqlClient.SqlDataAdapter(cmd_select_command)
            ds_data_set = New DataSet
            da_data_adapter.Fill(ds_data_set, "load_sys_country_master")
            cmb_country.DataSource = ds_data_set.Tables("load_sys_country_master")
            cmb_country.DisplayMember = "country_en_name"
            cmb_country.ValueMember = "country_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the selected country id, so it is only useful once the country list is bound. The
    ''' country change handler calls it only for a numeric value.
    ''' </summary>
    Public Sub load_cities_master()
        Try
            Dim str_select_command As String
            Dim cmd_select_command As SqlClient.SqlCommand
            Dim da_data_adapter As SqlClient.SqlDataAdapter
            Dim ds_data_set As DataSet
            str_select_command = "load_sys_city_master"
            cmd_select_command = New SqlClient.SqlCommand(str_select_command, Connect)
            cmd_select_command.CommandType = CommandType.StoredProcedure
            ' The current SelectedValue is passed as the filter value. If nothing is selected, the
            ' procedure receives a null.
            cmd_select_command.Parameters.Add("@country_id", cmb_country.SelectedValue)
            da_data_adapter = New SqlClient.SqlDataAdapter(cmd_select_command)
            ds_data_set = New DataSet
            da_data_adapter.Fill(ds_data_set, "load_sys_city_master")
            cmb_city.DataSource = ds_data_set.Tables("load_sys_city_master")
            cmb_city.DisplayMember = "city_en_name"
            cmb_city.ValueMember = "city_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the area list for the selected city, using the same pattern as the city loader.
    ''' </summary>
    Public Sub load_area_master()
        Try
            Dim ds_data_set As DataSet
            ' The area selection is reset before the reload, so the previous city's area is not
            ' left selected while the new rows load.
            cmb_area.SelectedValue = -1
            ds_data_set = New DataSet
            'load area
            Dim str_select_command As String
            Dim cmd_select_command As SqlClient.SqlCommand
            Dim da_data_adapter As SqlClient.SqlDataAdapter
            str_select_command = "load_sys_area_master"
            cmd_select_command = New SqlClient.SqlCommand(str_select_command, Connect)
            cmd_select_command.CommandType = CommandType.StoredProcedure
            cmd_select_command.Parameters.Add("@city_id", cmb_city.SelectedValue)
            da_data_adapter = New SqlClient.SqlDataAdapter(cmd_select_command)

            da_data_adapter.Fill(ds_data_set, "load_sys_area_master")
            cmb_area.DataSource = ds_data_set.Tables("load_sys_area_master")
            cmb_area.DisplayMember = "area_en_name"
            cmb_area.ValueMember = "area_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Runs the command with ExecuteNonQuery, which, unlike the adapter Fill calls above, needs
    ''' Connect to be open already. The area list is then reloaded so it shows the change.
    ''' </summary>
    Public Sub update_area_master()

        Try
            Dim str_select_command As String
            Dim cmd_select_command As SqlClient.SqlCommand
            str_select_command = "update_sys_area_master"
            cmd_select_command = New SqlClient.SqlCommand(str_select_command, Connect)
            cmd_select_command.CommandType = CommandType.StoredProcedure
            cmd_select_command.Parameters.Add("@area_en_name", txt_block.Text)
            cmd_select_command.Parameters.Add("@area_ar_name", txt_road.Text)
            cmd_select_command.Parameters.Add("@city_id", cmb_city.SelectedValue)
            cmd_select_command.ExecuteNonQuery()
            MsgBox("Successfully inserted record", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            MsgBox("Successfully updated record", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            load_area_master()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Enter goes through the same path as the save button, and Escape through the same path as the
    ''' close button. The shortcuts therefore behave exactly like the clicks, including the
    ''' duplicate check.
    ''' </summary>
    Private Sub frm_sys_address_master_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Button3_Click(sender, New System.EventArgs)
            Case Keys.Escape
                Button5_Click_1(sender, New System.EventArgs)
        End Select
    End Sub

    Private Sub frm_sys_address_master_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress

    End Sub

    Private Sub frm_sys_address_master_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Me.DesignMode = True Then Return
    End Sub
    ''' <summary>
    ''' The local Integer hides the field of the same name. It starts at 0, so an empty table gives
    ''' "1". With ids 3, 7 and 5 the loop keeps 7 and returns "8". Ids at or below zero never raise
    ''' the result above "1".
    ''' </summary>
    Public Function get_new_address_id() As String
        Dim address_id As Integer
        For Each r As DataRow In dst_object.Tables("address").Rows
            If r("address_id") > address_id Then
                address_id = r("address_id")
            End If
        Next
        Return CStr(address_id + 1)
    End Function
    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Only the id and the text boxes are reset. The combo boxes keep their current selections.
    ''' </summary>
    Public Sub Clear_form()
        ' The String field receives "0", and that value is sent as @address_id in the next
        ' duplicate check.
        address_id = 0
        txt_block.Text = ""
        txt_building.Text = ""
        txt_road.Text = ""
        txt_flat.Text = ""
        txt_fax.Text = ""
        txt_email.Text = ""
        txt_mobile.Text = ""
        txt_other.Text = ""
        txt_phone.Text = ""
        txt_road.Text = ""
        txt_website.Text = ""
    End Sub
    ''' <summary>
    ''' Joins the ids and texts with no separator. For example, country 1, city 12, area 3 and block
    ''' "5", with every other box empty, give "11235". The other box is not part of the string.
    ''' </summary>
    Public Function get_full_address() As String
        Return cmb_country.SelectedValue & cmb_city.SelectedValue & cmb_area.SelectedValue & txt_block.Text & txt_road.Text & txt_building.Text & txt_flat.Text & txt_fax.Text & txt_mobile.Text & txt_phone.Text & txt_email.Text & txt_website.Text
    End Function
    ''' <summary>
    ''' This returns True only when the stored procedure returns at least one row for the
    ''' concatenated address. If the query throws, the error is shown and the function returns
    ''' True, so the caller does not treat the address as new.
    ''' </summary>
    Public Function check_doublicate_address() As Boolean
        Try


            Dim str_select_command As String
            Dim cmd_select_command As SqlClient.SqlCommand
            Dim da_data_adapter As SqlClient.SqlDataAdapter
            Dim ds_data_set As DataSet
            str_select_command = "check_sys_address_master"
            cmd_select_command = New SqlClient.SqlCommand(str_select_command, Connect)
            cmd_select_command.CommandType = CommandType.StoredProcedure
            ' The current address id is sent along with the joined text. The procedure gets both
            ' the record's own id and the address to compare.
            cmd_select_command.Parameters.Add("@address_id", address_id)
            cmd_select_command.Parameters.Add("@checktype", "fulladdress")
            cmd_select_command.Parameters.Add("@full_address", get_full_address)
            da_data_adapter = New SqlClient.SqlDataAdapter(cmd_select_command)
            ds_data_set = New DataSet
            da_data_adapter.Fill(ds_data_set, "check_sys_address_master")
            If ds_data_set.Tables(0).Rows.Count > 0 Then
                MsgBox("This address already exist !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            Return True
        End Try
    End Function
    ''' <summary>
    ''' The country list is reloaded after the dialog closes, so countries added there show up at
    ''' once. Rebinding then starts the city and area cascade again.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles btn_add_country.Click
        Dim frm_sys_countrys As New frm_sys_country_master
        frm_sys_countrys.ShowDialog()
        load_country_master()
    End Sub

    ''' <summary>
    ''' The guard skips values that are not numeric, such as Nothing while the list has no
    ''' selection. In that case the city list is unbound, and that in turn clears the areas through
    ''' the city handler.
    ''' </summary>
    Private Sub cmb_country_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_country.SelectedValueChanged
        If IsNumeric(cmb_country.SelectedValue) Then
            load_cities_master()
        Else
            cmb_city.DataSource = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same guard one level down. A numeric city id reloads the areas, and anything else unbinds
    ''' the area list.
    ''' </summary>
    Private Sub cmb_city_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_city.SelectedValueChanged
        If IsNumeric(cmb_city.SelectedValue) Then
            load_area_master()
        Else
            cmb_area.DataSource = Nothing
        End If
    End Sub

    Private Sub txt_fax_TextChanged(sender As Object, e As EventArgs) Handles txt_mobile.TextChanged, txt_phone.TextChanged, txt_email.TextChanged, txt_fax.TextChanged, txt_other.TextChanged, txt_website.TextChanged, txt_block.TextChanged, txt_road.TextChanged, txt_building.TextChanged, txt_flat.TextChanged

    End Sub

    ''' <summary>
    ''' Setting DialogResult closes a form shown with ShowDialog. A duplicate, or a failed check
    ''' that returns True, keeps the dialog open.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles btn_save_record.Click
        If check_doublicate_address() = False Then
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Opens the city master with its country locked to the current selection, so cities added
    ''' there belong to that country. The local city list is reloaded once it closes.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If IsNothing(cmb_country.SelectedValue) = False Then
            Dim frm_city As New frm_sys_cities_master
            frm_city.cmb_country.Enabled = False
            ' The countries must be loaded before SelectedValue is assigned, or the value has no
            ' matching row to select. Only then can the city list be loaded for that country.
            frm_city.load_countries_master()
            frm_city.cmb_country.SelectedValue = cmb_country.SelectedValue
            frm_city.load_city_master()
            frm_city.ShowDialog()
            frm_city.Dispose()
            load_cities_master()
        End If
    End Sub

    ''' <summary>
    ''' Works like the city button one level down. It locks the area form to the current city, loads
    ''' that city's areas, and reloads the local area list after the dialog closes.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If IsNothing(cmb_city.SelectedValue) = False Then
            Dim frm_area As New frm_sys_area_master
            frm_area.cmb_city.Enabled = False
            frm_area.load_cities_master()
            frm_area.cmb_city.SelectedValue = cmb_city.SelectedValue
            frm_area.load_area_master()
            frm_area.ShowDialog()
            load_area_master()
        End If
    End Sub

    Private Sub cmb_type_EnabledChanged(sender As Object, e As EventArgs) Handles cmb_type.EnabledChanged

    End Sub

    ''' <summary>
    ''' Returning Cancel closes the dialog without the duplicate check. Escape takes this path too.
    ''' </summary>
    Private Sub Button5_Click_1(sender As Object, e As EventArgs) Handles btn_clear_record.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
    ''' <summary>
    ''' Only SqlException is caught here, and other exceptions reach the caller. A SqlException with
    ''' this error Number is reported as the address being in use, and any other SQL error is shown in
    ''' full.
    ''' </summary>
    Public Sub delete_address_master(ByVal address_id As String)
        Try
            Dim str_delete_command As String
            Dim cmd_delete_command As SqlClient.SqlCommand
            str_delete_command = "delete_sys_address_object"
            cmd_delete_command = New SqlClient.SqlCommand(str_delete_command, Connect)
            cmd_delete_command.CommandType = CommandType.StoredProcedure
            cmd_delete_command.Parameters.Add("@address_id", address_id)
            cmd_delete_command.Parameters.Add("@object_id", object_id)
            cmd_delete_command.ExecuteNonQuery()
            MsgBox("Successfully deleted", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        Catch ex As SqlClient.SqlException
            Select Case ex.Number
                ' The number checked here is the only SQL error given its own message. Every other
                ' SQL error falls to the general case below.
                Case 547
                    MsgBox("This address is already used you can not delete it !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                Case Else
                    MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            End Select
        End Try
    End Sub
    Private Sub Button4_Click(sender As Object, e As EventArgs)



    End Sub
    ''' <summary>
    ''' Closes with OK only while the type list is disabled. It does no duplicate check, unlike the
    ''' save button.
    ''' </summary>
    Private Sub btn_update_Click(sender As Object, e As EventArgs)
        If cmb_type.Enabled = False Then
            Me.DialogResult = DialogResult.OK
        End If
    End Sub
End Class
