''' <summary>
''' Manages a company's branches. A company combo drives a grid of that company's branches.
''' Double-clicking a row copies its id and names into the form, and saving runs a duplicate-name
''' check before a stored procedure inserts the branch when the id is 0 or updates it otherwise. The
''' branch_master_id field is shared by save, delete, address editing and the warehouse button, and
''' every grid reload resets it to 0 through Clear_form. On load the company list must be bound
''' before its value is set, because that change event is what fills the branch grid.
''' </summary>
Public Class frm_sys_branch_master
    ''' <summary>
    ''' Id of the branch held in the edit boxes, stored as text; 0 from Clear_form means a new
    ''' record, and delete and address editing do nothing while it is 0.
    ''' </summary>
    Dim branch_master_id As String

    ' The program's company unless the caller names another (frm_backoffice names none).
    Public company_master_id As Integer = mymodule.company_master_id
    ''' <summary>
    ''' Fills the grid with the given company's branches, hides both id columns, then clears the
    ''' edit boxes. Every reload, whether after a save, a delete or a company change, therefore
    ''' drops the selection back to a new record. Any error is shown in a message box, and
    ''' Clear_form is then skipped.
    ''' </summary>
    Public Sub load_sys_branch_master(ByVal company_master_id As Integer)
        Try
            Dim ds As DataSet = New DataSet
            Dim cmdtext As String = "load_sys_branch_master"
            Dim sqlcmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(cmdtext, Connect)
            sqlcmd.CommandType = CommandType.StoredProcedure
            sqlcmd.Parameters.Add("@company_master_id", company_master_id)
            Dim da As SqlClient.SqlDataAdapter
            da = New SqlClient.SqlDataAdapter(sqlcmd)
            da.Fill(ds, "load_sys_branch_master")
            DataGridView1.DataSource = ds
            ' DataMember must match the table name given to Fill above, or the grid stays empty.
            DataGridView1.DataMember = "load_sys_branch_master"

            ' These lookups throw if the procedure stops returning these columns.
            DataGridView1.Columns("branch_master_id").Visible = False
            DataGridView1.Columns("company_master_id").Visible = False

            Clear_form()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts and updates go through one stored procedure, so the only difference here is the
    ''' message shown. On success the grid is reloaded for the selected company, which also clears
    ''' the form.
    ''' </summary>
    Public Sub update_sys_branch_master()
        Try
            Dim cls As SqlClient.SqlCommand = New SqlClient.SqlCommand("update_sys_branch_master", Connect)
            cls.CommandType = CommandType.StoredProcedure
            cls.Parameters.AddWithValue("@branch_master_id", branch_master_id)
            cls.Parameters.AddWithValue("@company_master_id", cmb_company_master.SelectedValue)
            cls.Parameters.AddWithValue("@branch_master_en_name", txt_branch_name.Text)
            cls.Parameters.AddWithValue("@branch_master_ar_name", txt_other_name.Text)
            cls.ExecuteNonQuery()
            ' The id is text, so CDbl converts it: "0" after Clear_form shows the insert message,
            ' and "12" taken from a grid row shows the update message.
            If CDbl(branch_master_id) = 0 Then
                MsgBox("Successfully inserted record", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Else
                MsgBox("Successfully updated record", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            End If
            load_sys_branch_master(cmb_company_master.SelectedValue)
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub frm_sys_branch_master_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Skipped in the designer, so the designer never opens the database.
        If Not DesignMode Then
            load_sys_company_master()
            ' load_sys_company_master has already set ValueMember, so this value matches a company
            ' id, and the resulting SelectedValueChanged loads the branches.
            cmb_company_master.SelectedValue = company_master_id
        End If

    End Sub

    Private Sub DataGridView1_DoubleClick( sender As Object,  e As EventArgs) Handles DataGridView1.DoubleClick
        ' CurrentRow is Nothing when the grid has no rows, so the double-click is then ignored.
        If Not IsNothing(DataGridView1.CurrentRow) Then
            With DataGridView1.CurrentRow
                branch_master_id = .Cells("branch_master_id").Value
                ' IsNull swaps a null name for empty text, so the boxes never receive DBNull.
                txt_branch_name.Text = IsNull(.Cells("branch_master_en_name").Value, "")
                txt_other_name.Text = IsNull(.Cells("branch_master_ar_name").Value, "")
            End With
        End If
    End Sub


    Public Sub Clear_form()
        ' Zero makes the next save an insert and makes delete and address editing do nothing.
        branch_master_id = 0
        txt_branch_name.Text = ""
        txt_other_name.Text = ""
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles btn_clear_record.Click
        Clear_form()
    End Sub

    ''' <summary>
    ''' Only the English name is required, because the Validating handler below may copy it into the
    ''' other name. Any True from the duplicate check, including an error, stops the save.
    ''' </summary>
    Private Sub btn_update_record_Click( sender As Object,  e As EventArgs) Handles btn_update_record.Click
        If txt_branch_name.Text = "" Then
            MsgBox("Please,enter branch name !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        Else
            If check_doublicate_name() = False Then
                update_sys_branch_master()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when either name already exists, which blocks the save. After an exception it
    ''' shows the message and returns True, so the caller does not save.
    ''' </summary>
    Public Function check_doublicate_name() As Boolean
        Try
            Dim cmdtext As String = "check_sys_branch_master"
            Dim sqlcmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(cmdtext, Connect)
            sqlcmd.CommandType = CommandType.StoredProcedure
            sqlcmd.Parameters.Add("@branch_master_id", branch_master_id)
            sqlcmd.Parameters.Add("@branch_master_en_name", txt_branch_name.Text)
            sqlcmd.Parameters.Add("@branch_master_ar_name", txt_other_name.Text)
            sqlcmd.Parameters.Add("@checktype", "doublicatename")
            Dim da As SqlClient.SqlDataAdapter
            da = New SqlClient.SqlDataAdapter(sqlcmd)
            Dim ds As New DataSet
            da.Fill(ds, "check_sys_branch_master")

            ' An empty result counts as no duplicate. The English count is tested first, so when
            ' both names clash only the English box is reported and focused.
            If ds.Tables(0).Rows.Count > 0 Then
                If ds.Tables(0).Rows(0)("en_name") > 0 Then
                    MsgBox("This name " & txt_branch_name.Text & " is already exist.", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    txt_branch_name.Focus()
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
            ' Returning True on an error means a failed check never lets the save go ahead.
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Deletes the given branch, reloads the grid, which also clears the form, and then confirms.
    ''' Only SqlException is caught. Error code -2146232060 shows the in-use message, and any other
    ''' code shows the exception.
    ''' </summary>
    Public Sub delete_inv_country_master(ByVal branch_master_id As Integer)
        Try
            Dim cls As SqlClient.SqlCommand = New SqlClient.SqlCommand("delete_sys_branch_master", Connect)
            cls.CommandType = CommandType.StoredProcedure
            cls.Parameters.AddWithValue("@branch_master_id", branch_master_id)
            cls.ExecuteNonQuery()
            load_sys_branch_master(cmb_company_master.SelectedValue)
            MsgBox("Successfully deleted", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        Catch SqlExc As Data.SqlClient.SqlException
            Select Case SqlExc.ErrorCode
                Case -2146232060
                    ' The name box still holds the branch name here, because a failed delete never
                    ' reaches the reload that would clear it.
                    MsgBox("This country '" + txt_branch_name.Text + "'is already used you can not delete it", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                Case Else
                    MsgBox(SqlExc, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            End Select
        End Try
    End Sub

    Private Sub btn_delete_record_Click( sender As Object,  e As EventArgs) Handles btn_delete_record.Click
        Try
            ' An id of 0 means no branch is selected, so the click does nothing. Deletion also
            ' needs a Yes answer.
            If CDbl(branch_master_id) <> 0 Then
                If MsgBox("are you sure you want to delete this branch from system?", MsgBoxStyle.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    delete_inv_country_master(branch_master_id)
                End If
            End If
        Catch SqlExc As Data.SqlClient.SqlException
            MsgBox(SqlExc, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub txt_country_name_Validating( sender As Object,  e As System.ComponentModel.CancelEventArgs) Handles txt_branch_name.Validating
        ' Runs when the English box loses focus. An empty other-name box gets the English text, so
        ' a save with only the English name sends the same text for both.
        If txt_other_name.Text = "" Then
            txt_other_name.Text = txt_branch_name.Text
        End If
    End Sub

    ''' <summary>
    ''' Binds the company table to the combo, showing the Arabic or English name column according to
    ''' Selected_Language, with the id as the value. Setting ValueMember raises ValueMemberChanged,
    ''' which the handler below also listens to, so branches can load here as well.
    ''' </summary>
    Public Function load_sys_company_master()
        Try
            Dim cmdtext As String = "load_sys_company_master"
            Dim sqlcmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(cmdtext, Connect)
            sqlcmd.CommandType = CommandType.StoredProcedure
            Dim da As SqlClient.SqlDataAdapter
            da = New SqlClient.SqlDataAdapter(sqlcmd)
            Dim ds As New DataSet
            da.Fill(ds, "load_sys_company_master")
            cmb_company_master.DataSource = ds.Tables("load_sys_company_master")
            If Selected_Language = "arabic" Then
                cmb_company_master.DisplayMember = "company_master_ar_name"
            Else
                cmb_company_master.DisplayMember = "company_master_en_name"
            End If

            cmb_company_master.ValueMember = "company_master_id"
            ' Reselects the form's company so the grid opens on its branches.
            cmb_company_master.SelectedValue = company_master_id
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function

    Private Sub cmb_currency_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_company_master.SelectedValueChanged, cmb_company_master.ValueMemberChanged
        ' While the combo is binding, SelectedValue may not yet be an id, for example Nothing
        ' before ValueMember is set. IsNumeric skips those moments.
        If IsNumeric(cmb_company_master.SelectedValue) Then
            load_sys_branch_master(cmb_company_master.SelectedValue)
        End If
    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub

    ''' <summary>
    ''' Edits the branch's address of type 5. It reads any existing row, opens the address form
    ''' filled with it, and on OK copies the form back into the row and saves it through
    ''' update_addresses. An id of 0 exits early.
    ''' </summary>
    Private Sub btn_edit_Click(sender As Object, e As EventArgs) Handles btn_edit.Click
        Try
            If branch_master_id = 0 Then
                Exit Sub
            End If

            Dim ds As DataSet = New DataSet
            Dim cmdtext As String = "select *,'' as status from vw_addresses where objectid=@branch_master_id and address_type_id=5"
            Dim sqlcmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(cmdtext, Connect)
            sqlcmd.CommandType = CommandType.Text
            sqlcmd.Parameters.Add("@branch_master_id", branch_master_id)
            Dim da As SqlClient.SqlDataAdapter
            da = New SqlClient.SqlDataAdapter(sqlcmd)
            da.Fill(ds, "address")

            ' The lookup lists are loaded first, so the country, city and area ids set below can
            ' match items in those combos.
            Dim frm As New frm_sys_address_master
            frm.load_address_type()
            frm.load_country_master()
            frm.load_cities_master()
            frm.load_area_master()
            If ds.Tables(0).Rows.Count > 0 Then
                Dim address_id As String = ds.Tables(0).Rows(0)("address_id")
                With ds.Tables(0).Rows(0)
                    frm.cmb_country.SelectedValue = .Item("country_id")
                    frm.cmb_city.SelectedValue = .Item("city_id")
                    frm.cmb_area.SelectedValue = .Item("area_id")

                    frm.txt_block.Text = IsNull(.Item("block"), "")
                    frm.txt_building.Text = IsNull(.Item("building"), "")
                    frm.txt_email.Text = IsNull(.Item("email"), "")
                    frm.txt_fax.Text = IsNull(.Item("fax"), "")
                    frm.txt_flat.Text = IsNull(.Item("flat"), "")
                    frm.txt_mobile.Text = IsNull(.Item("mobile"), "")
                    frm.txt_other.Text = IsNull(.Item("other"), "")
                    frm.txt_phone.Text = IsNull(.Item("phone"), "")
                    frm.txt_road.Text = IsNull(.Item("road"), "")
                    frm.txt_website.Text = IsNull(.Item("website"), "")

                End With
            Else
                ' With no saved address, a blank row is added so the OK path always has row 0 to
                ' write into. Its null address_id later becomes 0 in update_addresses.
                ds.Tables(0).Rows.Add()
            End If
            ' The type is set to 5 in both cases, matching the query filter and the type that
            ' update_addresses sends.
            frm.cmb_type.SelectedValue = 5
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim row As DataRow = ds.Tables(0).Rows(0)
                If Not IsNothing(row) Then
                    row("country_en_name") = frm.cmb_country.Text
                    row("city_en_name") = frm.cmb_city.Text
                    row("area_en_name") = frm.cmb_area.Text
                    row("block") = frm.txt_block.Text
                    row("road") = frm.txt_road.Text
                    row("building") = frm.txt_building.Text
                    row("flat") = frm.txt_flat.Text
                    row("fax") = frm.txt_fax.Text
                    row("mobile") = frm.txt_mobile.Text
                    row("phone") = frm.txt_phone.Text
                    row("email") = frm.txt_email.Text
                    row("website") = frm.txt_website.Text
                    row("other") = frm.txt_other.Text
                    ' IsNull turns an empty combo selection into 0 for each id.
                    row("country_id") = IsNull(frm.cmb_country.SelectedValue, 0)
                    row("city_id") = IsNull(frm.cmb_city.SelectedValue, 0)
                    row("area_id") = IsNull(frm.cmb_area.SelectedValue, 0)

                    ' AcceptChanges only marks the row unchanged in memory; the database write is
                    ' the update_addresses call below.
                    ds.AcceptChanges()
                    update_addresses(branch_master_id, row)
                End If
            End If
            ' Dispose is skipped when an exception is raised before this line.
            frm.Dispose()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    ''' <summary>
    ''' Sends one address row to the stored procedure under the given branch id with type 5. A null
    ''' address_id, as in a newly added row, is sent as 0. The other fields go through as they stand
    ''' in the row.
    ''' </summary>
    Public Sub update_addresses(ByVal branch_master_id As Integer, ByVal dr As DataRow)
        Try


            Dim cls As SqlClient.SqlCommand = New SqlClient.SqlCommand("update_sys_address_master", Connect)
            cls.CommandType = CommandType.StoredProcedure

            cls.Parameters.AddWithValue("@address_id", IsNull(dr("address_id"), 0))
            cls.Parameters.AddWithValue("@objectid", branch_master_id)
            cls.Parameters.AddWithValue("@address_type_id", 5)

            cls.Parameters.AddWithValue("@country_id", dr("country_id"))

            cls.Parameters.AddWithValue("@city_id", dr("city_id"))

            cls.Parameters.AddWithValue("@area_id", dr("area_id"))
            cls.Parameters.AddWithValue("@block", (dr("block")))
            cls.Parameters.AddWithValue("@road", (dr("road")))
            cls.Parameters.AddWithValue("@building", (dr("building")))
            cls.Parameters.AddWithValue("@flat", (dr("flat")))
            cls.Parameters.AddWithValue("@fax", (dr("fax")))
            cls.Parameters.AddWithValue("@mobile", (dr("mobile")))
            cls.Parameters.AddWithValue("@phone", (dr("phone")))
            cls.Parameters.AddWithValue("@email", (dr("email")))
            cls.Parameters.AddWithValue("@website", (dr("website")))
            cls.Parameters.AddWithValue("@other", (dr("other")))

            cls.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The warehouse form opens modeless, and its branch combo is then set to the current
        ' branch, which is 0 when none is selected.
        Dim frm As New frm_warehouse
        frm.Show()
        frm.cmb_branch.SelectedValue = branch_master_id
    End Sub
End Class
