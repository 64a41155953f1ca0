' Edits one customer record and its addresses. select_customer loads both from a stored procedure
' into the shared DataSet mydst, binds the grid to its "address" table and copies the header row
' into the controls. The add, edit and delete buttons change only that in-memory table. Saving
' first runs the duplicate check. update_customer_master then writes the header, removes every
' stored customer address and re-sends each grid row, all through one command inside the
' transaction held in myTrans. Clear_form resets the controls, sets customer_id to 0 and reloads
' with id 0.
Imports System.Data.SqlClient
Public Class frm_sl_customer_master
    Dim id As Integer
    ''' <summary>
    ''' Holds the header table "load_sl_customer_master" and the "address" table. select_customer
    ''' replaces it on every load, so the address buttons and the save always work on the most
    ''' recent load.
    ''' </summary>
    Dim mydst As DataSet
    ''' <summary>
    ''' Stays 0 while no stored customer is loaded; btn_delete_record_Click does nothing in that
    ''' state. select_customer, the save and the find dialog set it.
    ''' </summary>
    Public customer_id As Integer

    ''' <summary>
    ''' Opened by update_customer_master and used by delete_addresses and update_addresses, which
    ''' roll it back on their own failures.
    ''' </summary>
    Dim myTrans As SqlClient.SqlTransaction

    ''' <summary>
    ''' The header is written first, and the id it returns is read back before any address step
    ''' runs. The addresses share the same command and transaction, so the commit at the end covers
    ''' the header and all address rows together.
    ''' </summary>
    Sub update_customer_master()

        Dim cmd As SqlCommand = Connect.CreateCommand
        cmd.CommandType = CommandType.StoredProcedure
        myTrans = Connect.BeginTransaction()
        cmd.Connection = Connect
        cmd.Transaction = myTrans
        ' Kept so the catch can put the field back when any step fails, leaving the form on the
        ' record it showed before.
        Dim saved_customer_id As Integer = customer_id

        Try
            cmd.CommandText = "update_sl_customer_master"
            ' InputOutput: the value sent is the current id (0 for a new customer), and whatever
            ' the procedure leaves in it is read back after execution.
            cmd.Parameters.Add("@customer_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@customer_id").Value = customer_id
            cmd.Parameters.Add("@customer_name_en", txt_customer_name.Text)
            cmd.Parameters.Add("@customer_name_ar", txt_other_name.Text)
            cmd.Parameters.Add("@cr_no", txt_cr.Text)
            cmd.Parameters.Add("@active", chk_active.Checked)
            cmd.Parameters.Add("@account_id", IsNull(cmb_account.SelectedValue, ""))
            cmd.Parameters.Add("@branch_master_id", branch_master_id)


            cmd.ExecuteNonQuery()

            ' Must come before delete_addresses and update_addresses, because both take the id
            ' from the field, not from this command. Those calls clear the command's parameters,
            ' so this read cannot be delayed.
            customer_id = cmd.Parameters("@customer_id").Value
            'now first delete nd then add
            delete_addresses(cmd)
            For Each dr As DataRow In mydst.Tables("address").Rows
                update_addresses(cmd, customer_id, dr)
            Next


            ' Committed only after every address row has been sent. The reload then rebuilds mydst
            ' from the database, replacing the temporary ids and "new" markers set on this form.
            myTrans.Commit()
            select_customer(customer_id)
            MsgBox("item updated successfully", MsgBoxStyle.OkOnly, MessageBoxIcon.None)

        Catch ex As Exception
            ' A failure in delete_addresses or update_addresses has already been shown and rolled
            ' back there, then rethrown to land here.
            customer_id = saved_customer_id
            Try
                myTrans.Dispose()
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Catch ex2 As SqlException
                If Not myTrans.Connection Is Nothing Then
                    Console.WriteLine("An exception of type " + ex2.GetType().ToString() & " was encountered while attempting to roll back the transaction.")
                End If

            End Try

            Console.WriteLine("An exception of type " + ex.GetType().ToString() & "was encountered while inserting the data.")
            Console.WriteLine("Neither record was written to database.")

        Finally

            ' Runs on success and failure alike, so the transaction object is released on both
            ' paths.
            myTrans.Dispose()
        End Try


    End Sub
    ''' <summary>
    ''' Uses the caller's command, and so its connection and transaction. Type 1 matches the address
    ''' type that update_addresses writes.
    ''' </summary>
    Sub delete_addresses(cmd As SqlCommand)
        Try

            ' Drops the header parameters left on the shared command by update_customer_master.
            cmd.Parameters.Clear()
            cmd.CommandText = "delete_sys_address_object"
            cmd.Parameters.Add("@address_type_id", 1)
            cmd.Parameters.Add("@object_id", customer_id)
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            myTrans.Rollback()
            ' Rethrowing stops update_customer_master before the re-insert loop and the commit.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Called once per row of the address table, with parameters cleared each time, because the
    ''' command is shared.
    ''' </summary>
    Function update_addresses(cmd As SqlCommand, customer_id As Integer, dr As DataRow) As Boolean

        Try
            cmd.Parameters.Clear()
            cmd.CommandText = "update_sys_address_master"
            ' Rows added on this form carry status "new" and a temporary id from
            ' get_new_address_id, which is never sent; 0 goes instead. Loaded rows send their
            ' stored id.
            If dr("status") = "new" Then
                cmd.Parameters.Add("@address_id", 0)
            Else
                cmd.Parameters.Add("@address_id", dr("address_id"))
            End If

            ' Reads the form's field, not the customer_id argument; in update_customer_master both
            ' hold the same value.
            cmd.Parameters.Add("@objectid", Me.customer_id)
            cmd.Parameters.Add("@address_type_id", 1) '1 is for customers
            cmd.Parameters.Add("@country_id", dr("country_id"))
            cmd.Parameters.Add("@city_id", dr("city_id"))
            cmd.Parameters.Add("@area_id", dr("area_id"))
            cmd.Parameters.Add("@block", dr("block"))
            cmd.Parameters.Add("@road", dr("road"))
            cmd.Parameters.Add("@building", dr("building"))
            cmd.Parameters.Add("@flat", dr("flat"))
            cmd.Parameters.Add("@fax", dr("fax"))
            cmd.Parameters.Add("@mobile", dr("mobile"))
            cmd.Parameters.Add("@phone", dr("phone"))
            cmd.Parameters.Add("@email", dr("email"))
            cmd.Parameters.Add("@website", dr("website"))
            cmd.Parameters.Add("@other", dr("other"))
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            ' Rethrowing ends the For Each in update_customer_master, so no further rows are sent
            ' after a rollback.
            Throw
        End Try

    End Function

    Private Sub frm_sl_customer_master_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Keeps the designer from opening database calls.
        If DesignMode Then Exit Sub

        ' The account list is bound before Clear_form so that its selection reset acts on a filled
        ' list.
        load_customer_sub_ledger_account()
        Clear_form()
    End Sub

    ''' <summary>
    ''' Fills the account list with the customers' sub-ledger accounts (type 2, kind 3, as the
    ''' suppliers' are kind 2 and cash accounts kind 1) of the company. The display column follows
    ''' the selected language, and the value is acc_id.
    ''' </summary>
    Sub load_customer_sub_ledger_account()
        Try
            Dim myCmd As New SqlCommand("load_acc_chart_of_account", Connect)
            myCmd.CommandType = CommandType.StoredProcedure
            myCmd.Parameters.Add("@company_master_id", company_master_id)
            myCmd.Parameters.Add("@branch_master_id", branch_master_id)
            myCmd.Parameters.Add("@acc_type_id", SqlDbType.Int).Value = 2
            myCmd.Parameters.Add("@acc_kind_master_id", SqlDbType.Int).Value = 3
            myCmd.Parameters.Add("@active", SqlDbType.Int).Value = 1
            Dim myDst As New DataSet
            Dim myAdapter As New SqlDataAdapter(myCmd)
            myAdapter.Fill(myDst, "load_acc_chart_of_account")
            Me.cmb_account.DataSource = myDst.Tables("load_acc_chart_of_account")
            If Selected_Language = "arabic" Then
                Me.cmb_account.DisplayMember = "acc_ar_name"
            Else
                Me.cmb_account.DisplayMember = "acc_name"
            End If
            Me.cmb_account.ValueMember = "acc_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Also used with id 0 to get an empty header and a fresh address table for a new record. The
    ''' procedure must return the header as its first result set and the addresses as its second.
    ''' </summary>
    Sub select_customer(customer_id As Integer)
        Try
            mydst = New DataSet
            Dim strsql As String = "load_sl_customer_master"
            Dim cmd As New SqlCommand(strsql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@customer_id", customer_id)

            Dim da As New SqlDataAdapter(cmd)
            da.Fill(mydst, "load_sl_customer_master")
            ' Renamed because the adapter names extra result sets after the first table name with
            ' a number appended. Every other method finds the addresses as "address".
            mydst.Tables(1).TableName = "address"

            Dim dt As DataTable = mydst.Tables("load_sl_customer_master")

            ' With no matching row, for example id 0, the controls keep the values already in
            ' them; Clear_form has blanked them first.
            If dt.Rows.Count > 0 Then
                Dim dr As DataRow = mydst.Tables("load_sl_customer_master").Rows(0)
                Me.customer_id = dr("customer_id")
                txt_customer_name.Text = IsNull(dr("customer_name_en"), "")
                txt_other_name.Text = IsNull(dr("customer_name_ar"), "")
                txt_cr.Text = IsNull(dr("cr_no"), "")
                ' A null active flag falls back to 1, so the box shows checked.
                chk_active.Checked = CBool(IsNull(dr("active"), 1))
                cmb_account.SelectedValue = IsNull(dr("account_id"), 1)
            End If
            ' Binding the DataSet with a DataMember makes the grid follow whatever rows the
            ' address table holds, so adds and removes show at once.
            DataGridView1.DataSource = mydst
            DataGridView1.DataMember = "address"
            ' Every column is hidden and then only the readable ones are shown. The ids and the
            ' status stay hidden but still sit in the cells that the edit and delete buttons read.
            For Each dc As DataGridViewColumn In DataGridView1.Columns
                dc.Visible = False
            Next
            DataGridView1.Columns("block").Visible = True
            DataGridView1.Columns("road").Visible = True
            DataGridView1.Columns("building").Visible = True
            DataGridView1.Columns("flat").Visible = True
            DataGridView1.Columns("fax").Visible = True
            DataGridView1.Columns("mobile").Visible = True
            DataGridView1.Columns("phone").Visible = True
            DataGridView1.Columns("email").Visible = True
            DataGridView1.Columns("website").Visible = True
            DataGridView1.Columns("other").Visible = True
            DataGridView1.Columns("country_en_name").Visible = True
            DataGridView1.Columns("city_en_name").Visible = True
            DataGridView1.Columns("area_en_name").Visible = True
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)


        End Try

    End Sub

    Sub Clear_form()
        customer_id = 0
        txt_customer_name.Text = ""
        txt_other_name.Text = ""
        txt_cr.Text = ""
        chk_active.Checked = True
        ' The list is bound: no account is no row selected (a bound list takes no Nothing). No
        ' account has id 0, but the list's position can't go below its first row, and under Mono
        ' that row is selected when the position moves there from the account shown before (as -1
        ' alone moves it). Asked for -1 with the position already there, no row stays.
        cmb_account.SelectedValue = 0
        cmb_account.SelectedIndex = -1

        ' Replaces mydst, so addresses added for a previous customer are discarded.
        select_customer(0)
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles btn_clear_record.Click


        Clear_form()
        ' Clear_form has already reloaded with id 0; this loads the same empty record again.
        select_customer(0)
    End Sub

    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click
        ' A True result means a clash or an error, and nothing is saved.
        If check_doublicate_name() = False Then
            update_customer_master()
        End If
    End Sub

    ''' <summary>
    ''' Returns True to block saving. The counts are checked in order English name, other name, then
    ''' CR number, and only the first positive one is reported and focused. Example: en_name 0 and
    ''' ar_name 2 shows the other-name message, focuses txt_other_name and returns True. When the
    ''' procedure returns no row, the If is skipped and the Function ends with its default value,
    ''' False.
    ''' </summary>
    Function check_doublicate_name() As Boolean
        Try

            Dim cmd As New SqlCommand("check_sl_customer_master", Connect)
            cmd.Parameters.Add("@customer_id", customer_id)
            cmd.Parameters.Add("@customer_name_en", txt_customer_name.Text)
            cmd.Parameters.Add("@customer_name_ar", txt_other_name.Text)
            cmd.Parameters.Add("@cr_no", txt_cr.Text)
            cmd.Parameters.Add("@checktype", "doublicateename")
            cmd.CommandType = CommandType.StoredProcedure
            Dim da As New SqlDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds, "check_sl_customer_master")

            If ds.Tables(0).Rows.Count > 0 Then
                If ds.Tables(0).Rows(0).Item("en_name") > 0 Then
                    MsgBox("This name " & txt_customer_name.Text & " is already exist.", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    txt_customer_name.Focus()
                    Return True
                ElseIf ds.Tables(0).Rows(0).Item("ar_name") > 0 Then
                    MsgBox("This name  " & txt_other_name.Text & " is already exist.", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    txt_other_name.Focus()
                    Return True

                ElseIf ds.Tables(0).Rows(0).Item("cr_no") > 0 Then
                    MsgBox("This CR. NO.  " & txt_cr.Text & " is already used for another customer!", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    txt_cr.Focus()
                    Return True

                End If
                Return False
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            ' An error also blocks the save.
            Return True
        End Try

    End Function

    Private Sub btn_find_record_Click(sender As Object, e As EventArgs) Handles btn_find_record.Click

        Dim myfind As New pop_find
        ' Each "column:caption" pair names a result column and its heading in the find dialog.
        myfind.Find("select customer_id,customer_name_en,customer_name_ar", "sl_customer_master", "", "", 0, New String() {"customer_id:ID", "customer_name_en:Customer Name", "customer_name_ar:Other Name"})

        If myfind.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Cleared first so the previous customer's values do not remain if the loaded record
            ' lacks a field.
            Clear_form()


            customer_id = myfind.DataGridRow.Cells("customer_id").Value
            select_customer(myfind.DataGridRow.Cells("customer_id").Value)

        End If
    End Sub

    ''' <summary>
    ''' Gives a row added on the form an address_id unique within the table, so the edit and delete
    ''' buttons can find it with Select. Example: stored ids 4 and 7 give 8; an empty table gives 1,
    ''' since MAX starts at 0.
    ''' </summary>
    Function get_new_address_id() As Integer
        Dim MAX As Integer
        For Each dr As DataRow In mydst.Tables("address").Rows
            If dr("address_id") > MAX Then MAX = dr("address_id")
        Next
        Return MAX + 1
    End Function
    Private Sub btn_sub_add_Click(sender As Object, e As EventArgs) Handles btn_sub_add.Click
        Dim newForm = New frm_sys_address_master
        newForm.load_address_type()
        newForm.load_country_master()
        newForm.load_cities_master()
        newForm.load_area_master()
        newForm.cmb_type.SelectedValue = 1
        If newForm.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' Values are positional and must follow the column order of the procedure's address
            ' result set: the display names and text fields come first, then the selected ids,
            ' object id, type, temporary address_id, 0 and the status "new".
            mydst.Tables("address").Rows.Add("", _
            newForm.cmb_country.Text, _
            newForm.cmb_city.Text, _
            "", _
            newForm.cmb_area.Text, _
            "", _
            newForm.txt_block.Text, _
            newForm.txt_road.Text, _
            newForm.txt_building.Text, _
            newForm.txt_flat.Text, _
            newForm.txt_fax.Text, _
            newForm.txt_mobile.Text, _
            newForm.txt_phone.Text, _
            newForm.txt_email.Text, _
            newForm.txt_website.Text, _
            newForm.txt_other.Text, _
            newForm.cmb_country.SelectedValue, _
            newForm.cmb_city.SelectedValue, _
            newForm.cmb_area.SelectedValue, _
            newForm.object_id, _
            newForm.cmb_type.SelectedValue, _
            get_new_address_id, _
           0, _
            "new")

            ' The save reads the status column and re-sends all rows, so clearing the row states
            ' here does not affect what is written.
            mydst.AcceptChanges()
        End If
    End Sub

    Private Sub btn_sub_edit_Click(sender As Object, e As EventArgs) Handles btn_sub_edit.Click
        If DataGridView1.SelectedRows.Count > 0 Then
            ' Read from the hidden address_id cell; rows added on the form are found by their
            ' temporary id.
            Dim address_id As Integer = DataGridView1.SelectedRows(0).Cells("address_id").Value

            Dim newForm = New frm_sys_address_master
            newForm.load_address_type()
            newForm.load_country_master()
            newForm.load_cities_master()
            newForm.load_area_master()

            With DataGridView1.SelectedRows(0)
                newForm.cmb_country.SelectedValue = .Cells("country_id").Value
                newForm.cmb_city.SelectedValue = .Cells("city_id").Value
                newForm.cmb_area.SelectedValue = .Cells("area_id").Value

                newForm.txt_block.Text = IsNull(.Cells("block").Value, "")
                newForm.txt_building.Text = IsNull(.Cells("building").Value, "")
                newForm.txt_email.Text = IsNull(.Cells("email").Value, "")
                newForm.txt_fax.Text = IsNull(.Cells("fax").Value, "")
                newForm.txt_flat.Text = IsNull(.Cells("flat").Value, "")
                newForm.txt_mobile.Text = IsNull(.Cells("mobile").Value, "")
                newForm.txt_other.Text = IsNull(.Cells("other").Value, "")
                newForm.txt_phone.Text = IsNull(.Cells("phone").Value, "")
                newForm.txt_road.Text = IsNull(.Cells("road").Value, "")
                newForm.txt_website.Text = IsNull(.Cells("website").Value, "")
                newForm.cmb_type.SelectedValue = 1
            End With



            If newForm.ShowDialog = Windows.Forms.DialogResult.OK Then

                Dim row As DataRow = mydst.Tables("address").Select("address_id=" & address_id)(0)
                If Not IsNothing(row) Then

                    row("country_en_name") = newForm.cmb_country.Text
                    row("city_en_name") = newForm.cmb_city.Text
                    row("area_en_name") = newForm.cmb_area.Text
                    row("block") = newForm.txt_block.Text
                    row("road") = newForm.txt_road.Text
                    row("building") = newForm.txt_building.Text
                    row("flat") = newForm.txt_flat.Text
                    row("fax") = newForm.txt_fax.Text
                    row("mobile") = newForm.txt_mobile.Text
                    row("phone") = newForm.txt_phone.Text
                    row("email") = newForm.txt_email.Text
                    row("website") = newForm.txt_website.Text
                    row("other") = newForm.txt_other.Text

                    ' Falls back to 0 when a list has no selection.
                    row("country_id") = IsNull(newForm.cmb_country.SelectedValue, 0)
                    row("city_id") = IsNull(newForm.cmb_city.SelectedValue, 0)
                    row("area_id") = IsNull(newForm.cmb_area.SelectedValue, 0)

                    mydst.AcceptChanges()
                End If
            End If
        End If
    End Sub

    Private Sub btn_sub_delete_Click(sender As Object, e As EventArgs) Handles btn_sub_delete.Click
        If DataGridView1.SelectedRows.Count > 0 Then
            Dim address_id As Integer = DataGridView1.SelectedRows(0).Cells("address_id").Value

            ' The row is looked up before the question, but it is removed only on Yes.
            Dim row As DataRow = mydst.Tables("address").Select("address_id=" & address_id)(0)
            If MsgBox("Are you sure you want to remove selected address?", vbYesNo, MessageBoxIcon.None) = DialogResult.Yes Then
                ' Removed only from memory; the stored address goes when the save deletes all
                ' addresses and re-inserts the rows that remain.
                mydst.Tables("address").Rows.Remove(row)
                mydst.AcceptChanges()
            End If


        End If


    End Sub
    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        ' Double-clicking opens the same editor as the edit button, acting on the selected row.
        btn_sub_edit_Click(sender, New EventArgs)
    End Sub
    ''' <summary>
    ''' Set by delete_sl_customer_master so that its caller can tell whether to clear the form.
    ''' </summary>
    Dim delete_failed As Boolean
    ''' <summary>
    ''' Runs on its own, outside myTrans. An error is shown and recorded in delete_failed instead of
    ''' being raised.
    ''' </summary>
    Sub delete_sl_customer_master(customer_id As Integer)
        delete_failed = False
        Try

            Dim cmd As New SqlCommand("delete_sl_customer_master", Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@customer_id", customer_id)
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            delete_failed = True
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Sub

    ''' <summary>
    ''' As written it returns False, so btn_delete_record_Click always takes the delete branch.
    ''' </summary>
    Function check_used() As Boolean

        Try
            Return False
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Function
    Private Sub btn_delete_record_Click(sender As Object, e As EventArgs) Handles btn_delete_record.Click

        If customer_id <> 0 Then
            If MsgBox("are you sure you want to delete selected customer?", vbYesNo, MessageBoxIcon.None) = DialogResult.Yes Then
                If check_used() = True Then

                    If MsgBox("This customer is already used you can not delete it,but you can deactivate, do you want to deactivate it now ?", vbYesNo, MessageBoxIcon.None) = DialogResult.Yes Then
                        chk_active.Checked = False
                        ' Saving through the button handler also runs the duplicate check, so the
                        ' deactivation is stored only when that check passes.
                        btn_update_record_Click(sender, New EventArgs)
                        Clear_form()
                    End If
                Else
                    delete_sl_customer_master(customer_id)
                    ' On failure the form keeps the customer shown and no success message appears.
                    If delete_failed Then Exit Sub
                    Clear_form()

                    MsgBox("successfully deleted", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                End If
            End If
        End If
    End Sub


End Class
