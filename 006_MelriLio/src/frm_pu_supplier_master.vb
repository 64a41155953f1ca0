' Edits one supplier record and its list of addresses through SQL Server stored procedures on the
' shared connection Connect. On load, the kind and account combo boxes are filled, then Clear_form
' resets the fields and calls select_supplier(0), which rebuilds mydst with a header table and an
' "address" table and binds the grid to it. The address add, edit and delete buttons change only
' mydst in memory, and each one calls AcceptChanges. Saving first runs check_doublicate_name and
' then update_supplier_master, which in one transaction upserts the header, deletes every type 2
' address of the supplier, reinserts each row left in mydst, commits and reloads.
Imports System.Data.SqlClient
Public Class frm_pu_supplier_master
    Dim id As Integer
    ''' <summary>
    ''' Replaced on every select_supplier call. The grid, the address buttons, get_new_address_id
    ''' and the save loop all read its "address" table, so select_supplier must have run before any
    ''' of them.
    ''' </summary>
    Dim mydst As DataSet
    ''' <summary>
    ''' 0 marks a blank form that will insert on save. It is set by Clear_form, select_supplier, the
    ''' find dialog and the save's output parameter.
    ''' </summary>
    Public supplier_id As Integer
    ''' <summary>
    ''' Set by update_supplier_master and shared with delete_addresses and update_addresses, which
    ''' roll it back on error before rethrowing.
    ''' </summary>
    Dim myTrans As SqlClient.SqlTransaction

    Sub load_contact_kind()
        Try
            Dim sSql As String = "load_sys_contact_kind_master"
            Dim cmd As New SqlCommand(sSql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            Dim myadptr As New SqlDataAdapter(cmd)
            Dim dst As New DataSet
            myadptr.Fill(dst, "load_sys_contact_kind_master")

            Me.cmb_supplier_kind.DataSource = dst.Tables("load_sys_contact_kind_master")
            ' The value must equal "arabic" exactly; any other value shows the English names.
            If Selected_Language = "arabic" Then
                Me.cmb_supplier_kind.DisplayMember = "contact_kind_ar_name"
            Else
                Me.cmb_supplier_kind.DisplayMember = "contact_kind_en_name"
            End If


            ' DataSource is set first so that DisplayMember and ValueMember resolve against the
            ' loaded table's columns.
            Me.cmb_supplier_kind.ValueMember = "contact_kind_id"
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Sub update_supplier_master()

        Dim cmd As SqlCommand = Connect.CreateCommand()
        cmd.CommandType = CommandType.StoredProcedure

        ' BeginTransaction needs Connect already open. While the transaction is pending, every
        ' command on that connection must carry it, so delete_addresses and update_addresses reuse
        ' this same cmd instead of making their own.
        myTrans = Connect.BeginTransaction()

        ' Assign transaction object for a pending local transaction
        cmd.Connection = Connect
        cmd.Transaction = myTrans
        Dim old_supplier_id As Integer = supplier_id

        Try

            cmd.CommandText = "update_pu_supplier_master"
            ' InputOutput sends the current id and receives the one the procedure settles on. For
            ' example, sending 0 for a new supplier could return 17, and that 17 then keys the
            ' address delete and inserts.
            cmd.Parameters.Add("@supplier_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@supplier_id").Value = supplier_id

            cmd.Parameters.Add("@supplier_name_en", txt_supplier_name.Text)
            cmd.Parameters.Add("@supplier_name_ar", txt_other_name.Text)
            cmd.Parameters.Add("@cr_no", txt_cr.Text)
            cmd.Parameters.Add("@active", chk_active.Checked)
            cmd.Parameters.Add("@account_id", IsNull(cmb_account.SelectedValue, ""))
            cmd.Parameters.Add("@contact_kind_id", cmb_supplier_kind.SelectedValue)

            cmd.ExecuteNonQuery()

            ' Output values are filled only after the command has executed, so this read must
            ' follow ExecuteNonQuery.
            supplier_id = cmd.Parameters("@supplier_id").Value


            ' Deleting first and then reinserting every row means that addresses removed from the
            ' grid disappear from the database. This order is required: reversed, the delete would
            ' wipe the rows just written.
            delete_addresses(cmd)
            For Each dr As DataRow In mydst.Tables("address").Rows
                update_addresses(cmd, supplier_id, dr)
            Next

            ' Commit comes before select_supplier so that the reload reads the saved data. The
            ' reload also replaces mydst, which drops the in-memory "new" markers.
            myTrans.Commit()
            select_supplier(supplier_id)

            MsgBox("item updated successfully", MsgBoxStyle.OkOnly)

        Catch ex As Exception
            supplier_id = old_supplier_id
            ' Handle the exception if the transaction fails to commit.
            Try
                ' Attempt to roll back the transaction.
                myTrans.Dispose()
                MsgBox(ex.Message)
            Catch exRollback As SqlException
                ' Throws an InvalidOperationException if the connection 
                ' is closed or the transaction has already been rolled 
                ' back on the server.
                If myTrans.Connection IsNot Nothing Then
                    Console.WriteLine("An exception of type " &
                        exRollback.GetType().ToString() &
                        " was encountered while attempting to roll back the transaction.")
                End If
            End Try

            Console.WriteLine("An exception of type " & ex.GetType().ToString() &
                "was encountered while inserting the data.")
            Console.WriteLine("Neither record was written to database.")
        Finally
            ' Runs on both paths. A fresh transaction is begun on every save, so none survives
            ' past this call.
            myTrans.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' The parameters left from the header call must be cleared before cmd is reused.
    ''' Me.supplier_id already holds the id returned by the header procedure, so a newly inserted
    ''' supplier is handled too.
    ''' </summary>
    Sub delete_addresses(ByVal cmd As SqlClient.SqlCommand)
        Try
            cmd.Parameters.Clear()
            cmd.CommandText = "delete_sys_address_object"
            cmd.Parameters.Add("@address_type_id", 2)
            cmd.Parameters.Add("@object_id", supplier_id)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex)
            ' Rolling back and rethrowing sends control to update_supplier_master's catch, so
            ' Commit is never reached.
            myTrans.Rollback()
            Throw
        End Try
    End Sub
    Function update_addresses(ByVal cmd As SqlClient.SqlCommand, ByVal supplier_id As Integer, ByVal dr As DataRow) As Boolean
        Try

            cmd.Parameters.Clear()
            cmd.CommandText = "update_sys_address_master"
            ' Rows added in this form carry local ids from get_new_address_id, so they send 0.
            ' Other rows send their stored id.
            If dr("status") = "new" Then
                cmd.Parameters.Add("@address_id", 0)
            Else
                cmd.Parameters.Add("@address_id", dr("address_id"))
            End If
            cmd.Parameters.Add("@objectid", Me.supplier_id)
            cmd.Parameters.Add("@address_type_id", 2)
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
            ' As in delete_addresses, the rethrow aborts the caller's loop, and the caller skips
            ' Commit.
            myTrans.Rollback()
            MsgBox(ex)
            Throw
        End Try

    End Function

    Private Sub frm_pu_supplier_master_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The guard keeps the database calls from running inside the designer. Both combos are
        ' filled before Clear_form, so its SelectedValue assignments have lists to match against.
        If Not Me.DesignMode Then
            load_contact_kind()
            load_supplier_sub_ledger_account()
            Me.Clear_form()
        End If

    End Sub

    Sub select_supplier(ByVal supplier_id As Integer)
        Try
            mydst = New DataSet
            Dim sSql As String = "load_pu_supplier_master"
            Dim cmd As New SqlCommand(sSql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@supplier_id", supplier_id)

            Dim MyAdapter As New SqlDataAdapter(cmd)
            ' When a procedure returns several result sets, Fill names the second table with a "1"
            ' suffix. Renaming it by index means the procedure must return at least two sets, even
            ' for id 0, or Tables(1) throws.
            MyAdapter.Fill(mydst, "load_pu_supplier_master")

            mydst.Tables(1).TableName = "address"

            ' For an id with no header row, the fields keep the values set before this call.
            ' Clear_form relies on this after it blanks them.
            If mydst.Tables("load_pu_supplier_master").Rows.Count > 0 Then
                Dim dr As DataRow = mydst.Tables("load_pu_supplier_master").Rows(0)

                Me.supplier_id = dr("supplier_id")
                txt_supplier_name.Text = IsNull(dr("supplier_name_en"), "")
                txt_other_name.Text = IsNull(dr("supplier_name_ar"), "")
                txt_cr.Text = IsNull(dr("cr_no"), "")
                chk_active.Checked = IsNull(dr("active"), 1)
                cmb_account.SelectedValue = IsNull(dr("account_id"), 1)
                cmb_supplier_kind.SelectedValue = IsNull(dr("contact_kind_id"), 1)
            End If

            DataGridView1.DataSource = mydst
            DataGridView1.DataMember = "address"

            ' Hiding every column and then showing the listed ones keeps ids and status out of
            ' view. Edit and delete still read address_id from the hidden cells. If a listed
            ' column is missing, the exception goes to the catch below and the later columns stay
            ' hidden.
            For Each c As DataGridViewColumn In DataGridView1.Columns
                c.Visible = False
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
            MsgBox(ex)
        End Try
    End Sub
    Sub Clear_form()
        supplier_id = 0
        txt_supplier_name.Text = ""
        txt_other_name.Text = ""
        txt_cr.Text = ""
        chk_active.Checked = True
        cmb_account.SelectedValue = 0
        ' No account has id 0, so no row is selected; but the bound list's position can't go below
        ' its first row, and under Mono that row is selected when the position moves there from
        ' the account shown before. Asked again, with the position already there, no row stays.
        cmb_account.SelectedIndex = -1
        ' Reloading with 0 gives a fresh mydst and an empty address table, so addresses from the
        ' previous supplier are not saved under the new one.
        select_supplier(0)
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles btn_clear_record.Click
        Me.Clear_form()
        Me.select_supplier(0)
    End Sub

    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click
        ' True blocks the save. If the check throws, the function returns True, so the save does
        ' not run.
        If Not check_doublicate_name() Then
            update_supplier_master()
        End If
    End Sub

    Function check_doublicate_name() As Boolean

        Try
            Dim sSql As String = "check_pu_supplier_master"
            Dim cmd As New SqlCommand(sSql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@supplier_id", supplier_id)
            cmd.Parameters.Add("@supplier_name_en", txt_supplier_name.Text)
            cmd.Parameters.Add("@supplier_name_ar", txt_other_name.Text)
            cmd.Parameters.Add("@cr_no", txt_cr.Text)
            cmd.Parameters.Add("@checktype", "doublicateename")
            cmd.Parameters.Add("@account_id", IsNull(cmb_account.SelectedValue, 0))

            Dim myadptr As New SqlDataAdapter(cmd)
            Dim dst As New DataSet
            myadptr.Fill(dst, "check_pu_supplier_master")
            ' Only the first row is read. The English count is tested first, so if both names
            ' clash, only the English message shows. For example, en_name 0 and ar_name 2 gives
            ' the second message and True. No row, or both counts 0, gives False and lets the save
            ' run.
            If dst.Tables(0).Rows.Count > 0 Then
                If dst.Tables(0).Rows(0)("en_name") > 0 Then
                    MsgBox("This name " & txt_supplier_name.Text & " is already exist.")
                    txt_supplier_name.Focus()
                    Return True
                ElseIf dst.Tables(0).Rows(0)("ar_name") > 0 Then
                    MsgBox("This name  " & txt_other_name.Text & " is already exist.")
                    txt_other_name.Focus()
                    Return True
                End If
            End If
            Return False
        Catch ex As Exception
            MsgBox(ex)
            Return True
        End Try
    End Function

    Private Sub btn_find_record_Click(sender As Object, e As EventArgs) Handles btn_find_record.Click
        Dim frm As New pop_find
        frm.Find("select supplier_id,supplier_name_en,supplier_name_ar", "pu_supplier_master", "", "", 0, {"supplier_name_en:supplier Name", "supplier_name_ar:Other Name", "supplier_id:ID"})
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Clear_form runs first so that the picked supplier's values replace a blank state
            ' rather than the previous record.
            Clear_form()
            supplier_id = frm.DataGridRow.Cells("supplier_id").Value
            select_supplier(frm.DataGridRow.Cells("supplier_id").Value)
        End If
    End Sub

    ''' <summary>
    ''' Returns one more than the largest id in memory. Ids 4 and 9 give 10, and an empty table
    ''' gives 1. This keeps new rows unique, so the Select lookups in edit and delete find exactly
    ''' one row.
    ''' </summary>
    Function get_new_address_id() As Integer
        Dim id As Integer
        For Each dr As DataRow In mydst.Tables("address").Rows

            If dr("address_id") > id Then
                id = dr("address_id")
            End If

        Next
        Return id + 1

    End Function

    Private Sub btn_sub_add_Click(sender As Object, e As EventArgs) Handles btn_sub_add.Click
        Dim frm As New frm_sys_address_master
        frm.load_address_type()
        frm.load_country_master()
        frm.load_cities_master()
        frm.load_area_master()
        ' Type 2 is the same address type that delete_addresses and update_addresses use for
        ' suppliers.
        frm.cmb_type.SelectedValue = 2
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' The 28 values are placed by position and must follow the column order of the address
            ' result set. The last value, "new", is the status that update_addresses checks.
            mydst.Tables("address").Rows.Add("", frm.cmb_country.Text, frm.cmb_city.Text, "", frm.cmb_area.Text, "", frm.txt_block.Text, frm.txt_road.Text,
                                        frm.txt_building.Text, frm.txt_flat.Text, frm.txt_fax.Text, frm.txt_mobile.Text, frm.txt_phone.Text,
                                        frm.txt_email.Text, frm.txt_website.Text, frm.txt_other.Text, frm.cmb_country.SelectedValue,
                                        frm.cmb_city.SelectedValue, frm.cmb_area.SelectedValue, frm.object_id, frm.cmb_type.SelectedValue, get_new_address_id(),
                                        0, 0, 0, 0, "", "new")
            ' AcceptChanges makes the row Unchanged. The save does not use RowState, so the "new"
            ' status is what marks this row for insertion.
            mydst.AcceptChanges()

        End If
    End Sub

    Private Sub btn_sub_edit_Click(sender As Object, e As EventArgs) Handles btn_sub_edit.Click

        If DataGridView1.SelectedRows.Count > 0 Then
            Dim address_id As Integer = DataGridView1.SelectedRows(0).Cells("address_id").Value
            Dim frm As New frm_sys_address_master
            frm.load_address_type()
            frm.load_country_master()
            frm.load_cities_master()
            frm.load_area_master()

            With DataGridView1.SelectedRows(0)
                frm.cmb_country.SelectedValue = .Cells("country_id").Value
                frm.cmb_city.SelectedValue = .Cells("city_id").Value
                frm.cmb_area.SelectedValue = .Cells("area_id").Value
                frm.txt_block.Text = IsNull(.Cells("block").Value, "")
                frm.txt_building.Text = IsNull(.Cells("building").Value, "")
                frm.txt_email.Text = IsNull(.Cells("email").Value, "")
                frm.txt_fax.Text = IsNull(.Cells("fax").Value, "")
                frm.txt_flat.Text = IsNull(.Cells("flat").Value, "")
                frm.txt_mobile.Text = IsNull(.Cells("mobile").Value, "")
                frm.txt_other.Text = IsNull(.Cells("other").Value, "")
                frm.txt_phone.Text = IsNull(.Cells("phone").Value, "")
                frm.txt_road.Text = IsNull(.Cells("road").Value, "")
                frm.txt_website.Text = IsNull(.Cells("website").Value, "")

            End With

            frm.cmb_type.SelectedValue = 2
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then

                ' The lookup goes by the id read before the dialog opened, so it still finds the
                ' row after the dialog changes other fields.
                Dim dr As DataRow = mydst.Tables("address").Select("address_id=" & address_id)(0)
                If Not IsNothing(dr) Then
                    dr("country_en_name") = frm.cmb_country.Text
                    dr("city_en_name") = frm.cmb_city.Text
                    dr("area_en_name") = frm.cmb_area.Text

                    dr("block") = frm.txt_block.Text
                    dr("road") = frm.txt_road.Text
                    dr("building") = frm.txt_building.Text
                    dr("flat") = frm.txt_flat.Text
                    dr("fax") = frm.txt_fax.Text
                    dr("mobile") = frm.txt_mobile.Text
                    dr("phone") = frm.txt_phone.Text
                    dr("email") = frm.txt_email.Text
                    dr("website") = frm.txt_website.Text
                    dr("other") = frm.txt_other.Text

                    ' Status is left alone, so an edited row that was added here still saves as
                    ' new.
                    dr("country_id") = IsNull(frm.cmb_country.SelectedValue, 0)
                    dr("city_id") = IsNull(frm.cmb_city.SelectedValue, 0)
                    dr("area_id") = IsNull(frm.cmb_area.SelectedValue, 0)
                    mydst.AcceptChanges()
                End If
            End If

        End If
    End Sub

    Private Sub btn_sub_delete_Click(sender As Object, e As EventArgs) Handles btn_sub_delete.Click
        If DataGridView1.SelectedRows.Count > 0 Then
            Dim address_id As Integer = DataGridView1.SelectedRows(0).Cells("address_id").Value
            Dim dr As DataRow = mydst.Tables("address").Select("address_id=" & address_id)(0)
            If MsgBox("Are you sure you want to remove selected address?", MsgBoxStyle.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' Remove takes the row out of the table entirely. Because the save deletes all
                ' stored addresses and reinserts only the remaining rows, this row is gone from
                ' the database after the next save.
                mydst.Tables("address").Rows.Remove(dr)
                mydst.AcceptChanges()
            End If
        End If
    End Sub
    

    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        ' Double-clicking a grid row runs the same path as the edit button, using the selected
        ' row.
        btn_sub_edit_Click(sender, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' delete_pu_supplier_master is a Sub that handles its own errors, so it reports failure
    ''' through this flag, which it clears on each call.
    ''' </summary>
    Dim delete_failed As Boolean
    Sub delete_pu_supplier_master(ByVal supplier_id As Integer)
        delete_failed = False
        Try
            Dim sSql As String = "delete_pu_supplier_master"
            Dim cmd As New SqlCommand(sSql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@supplier_id", supplier_id)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            delete_failed = True
            MsgBox(ex)
        End Try
    End Sub
    Function check_used() As Boolean
        Try
            Return False
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Function

    Private Sub btn_delete_record_Click(sender As Object, e As EventArgs) Handles btn_delete_record.Click
        ' 0 means no stored supplier is loaded, so there is nothing to delete.
        If supplier_id <> 0 Then
            If MsgBox("are you sure you want to delete selected supplier?", MsgBoxStyle.YesNo) = Windows.Forms.DialogResult.Yes Then
                If check_used() Then
                    If MsgBox("This supplier is already used you can not delete it,but you can deactivate, do you want to deactivate it now ?", MsgBoxStyle.YesNo) = Windows.Forms.DialogResult.Yes Then
                        chk_active.Checked = False
                        ' Deactivating goes through the same duplicate check and save as the
                        ' update button.
                        btn_update_record_Click(sender, New System.EventArgs)
                        Me.Clear_form()
                    End If
                Else
                    delete_pu_supplier_master(supplier_id)
                    ' On failure the form keeps the record shown, and the exception has already
                    ' been displayed.
                    If delete_failed Then Exit Sub
                    Me.Clear_form()
                    MsgBox("successfully deleted")
                End If
            End If
        End If

    End Sub

    Sub load_supplier_sub_ledger_account()
        Try
            Dim myConnection As New SqlClient.SqlConnection
            myConnection = Connect
            Dim sSql As String = "load_supplier_sub_ledger_account"
            Dim myCmd As New SqlCommand(sSql, myConnection)
            myCmd.CommandType = CommandType.StoredProcedure
            ' The account list is limited to the current company and branch, so a saved account_id
            ' outside them does not appear in the combo.
            myCmd.Parameters.Add("@company_master_id", company_master_id)
            myCmd.Parameters.Add("@branch_master_id", branch_master_id)
            Dim myDst As New DataSet
            Dim myAdapter As New SqlClient.SqlDataAdapter(myCmd)

            myAdapter.Fill(myDst, "load_supplier_sub_ledger_account")
            Me.cmb_account.DataSource = myDst.Tables("load_supplier_sub_ledger_account")
            If Selected_Language = "arabic" Then
                Me.cmb_account.DisplayMember = "acc_ar_name"
            Else
                Me.cmb_account.DisplayMember = "acc_name"
            End If
            Me.cmb_account.ValueMember = "acc_id"
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub

    
    Private Sub Button3_Click(sender As Object, e As EventArgs)
        Dim frm As New pop_find
        ' The search is restricted by "acc_type_id in (2)", and the chosen acc_id goes into the
        ' account combo's SelectedValue.
        frm.Find("select acc_id,acc_name,acc_ar_name", "acc_chart_of_account", "acc_type_id in (2)", "", 0, {"acc_name:acc_name", "acc_ar_name:acc_ar_name", "acc_id:ID"})
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            cmb_account.SelectedValue = frm.DataGridRow.Cells("acc_id").Value
        End If
    End Sub

    Private Sub cmb_supplier_kind_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_supplier_kind.SelectedValueChanged

    End Sub

    Private Sub cmb_supplier_kind_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_supplier_kind.SelectedIndexChanged

    End Sub
End Class
