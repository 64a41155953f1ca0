' Maintains the sales price rows of one inventory item, per barcode. One stored procedure returns
' five result sets, which are renamed and kept in the shared dst_item DataSet. Combos, list boxes
' and the price grid bind to those tables, and a barcode filter narrows the grid and the barcode
' specifics. Adding, editing and deleting rows change only dst_item, and each change is accepted
' at once. Saving runs the delete procedure and then one update per itemprice row inside a single
' transaction on Connect, and reloads after the commit.
Imports System.Data.Sql
Imports System.Data.SqlClient
Public Class frm_item_price_list
    ''' <summary>
    ''' After load_item_price_list this holds the tables item, itemspecific, barcode,
    ''' barcodespecific and itemprice. Clear_form replaces it with a DataSet that has no tables, so
    ''' code that indexes those tables by name needs a load first.
    ''' </summary>
    Dim dst_item As DataSet
    Dim id As Integer
    Dim item_master_id As Integer
    ''' <summary>
    ''' Set by update_item_master and read by the delete and update helpers, which roll it back on
    ''' failure, so those helpers depend on update_item_master having begun it.
    ''' </summary>
    Dim myTrans As SqlTransaction
#Region "Main Form"
    ''' <summary>
    ''' Resets the item id to 0 and unbinds the barcode combo. Controls bound to the old DataSet
    ''' keep their bindings until the next load rebinds them.
    ''' </summary>
    Sub Clear_form()
        item_master_id = 0
        txt_item_code.Text = ""
        chk_active.Checked = True
        dst_item = New DataSet
        cmb_barcode.DataSource = Nothing
    End Sub
    ''' <summary>
    ''' Fills the unit combo with active units. The display column follows Selected_Language, but
    ''' the value is always unit_master_id, so SelectedValue assignments elsewhere work in either
    ''' language.
    ''' </summary>
    Sub load_units_master()
        Try

            Dim strSQL As String = "load_inv_unit_master"

            Dim cmd As New SqlCommand(strSQL, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@active", 1)

            Dim cmd_adp As New SqlDataAdapter(cmd)
            Dim ds As New DataSet

            cmd_adp.Fill(ds, "inv_unit_master")

            cmb_units_master.DataSource = ds.Tables("inv_unit_master")

            If Selected_Language = "arabic" Then
                cmb_units_master.DisplayMember = "unit_master_ar_name"
            Else
                cmb_units_master.DisplayMember = "unit_master_en_name"
            End If
            cmb_units_master.ValueMember = "unit_master_id"

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds dst_item from scratch, so unsaved row changes are discarded. Fill names multiple
    ''' result sets load_item_price_list, load_item_price_list1 and so on, and they are renamed here
    ''' by position. The procedure must therefore return exactly this order (item, item specifics,
    ''' barcodes, barcode specifics, prices), or later lookups by name fail.
    ''' </summary>
    Sub load_item_price_list(ByVal item_master_id As Integer, ByVal barcode_master_id As Integer)
        Try
            dst_item = New DataSet
            Dim strSQL As String = "load_item_price_list"

            Dim cmd As New SqlCommand(strSQL, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@item_master_id", item_master_id)
            cmd.Parameters.Add("@barcode_naster_id", barcode_master_id)

            Dim cmd_adp As New SqlDataAdapter(cmd)

            cmd_adp.Fill(dst_item, "load_item_price_list")

            dst_item.Tables(0).TableName = "item"
            dst_item.Tables(1).TableName = "itemspecific"
            dst_item.Tables(2).TableName = "barcode"
            dst_item.Tables(3).TableName = "barcodespecific"
            dst_item.Tables(4).TableName = "itemprice"

            ' Reloading units gives the combo a data source before SelectedValue is set from the
            ' item row below.
            load_units_master()
            If dst_item.Tables("item").Rows.Count > 0 Then
                txt_item_name.Text = dst_item.Tables("item").Rows(0).Item("item_master_en_name")
                ' With barcode id 0 the unit comes from the item row and the factor is fixed at 1.
                ' With a barcode, the combo's SelectedValueChanged handler copies unit and factor
                ' from the barcode row instead.
                If barcode_master_id = 0 Then
                    cmb_units_master.SelectedValue = dst_item.Tables("item").Rows(0).Item("unit_master_id")
                    txt_factor.Text = 1
                End If
            End If

            cmb_barcode.DataSource = dst_item.Tables("barcode")
            cmb_barcode.DisplayMember = "barcode"
            cmb_barcode.ValueMember = "barcode_master_id"

            ' An item with no barcodes leaves the combo disabled, so its selection can't be
            ' changed.
            If cmb_barcode.Items.Count = 0 Then
                cmb_barcode.Enabled = False
            Else
                cmb_barcode.Enabled = True
            End If

            lst_item_specific.DataSource = dst_item.Tables("itemspecific")
            lst_item_specific.DisplayMember = "specific_name"
            lst_item_specific.ValueMember = "specifications_id"

            cmb_barcode.SelectedValue = barcode_master_id

            ' Called directly so the grid is rebuilt for the requested id even if the combo
            ' selection did not change. An id of 0 shows every price row of the item unfiltered.
            load_price_grid(barcode_master_id)
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Binds a fresh BindingSource each call. For example, barcode 7 gives the filter
    ''' "barcode_master_id=7". Every column is hidden and five named ones are shown again, so
    ''' itemprice must contain those columns. With id 0, the barcode specifics list keeps whatever
    ''' binding it had before.
    ''' </summary>
    Sub load_price_grid(ByVal barcode_master_id As Integer)

        Dim bs As New BindingSource
        bs.DataSource = dst_item
        bs.DataMember = "itemprice"
        If barcode_master_id <> 0 Then
            bs.Filter = "barcode_master_id=" & barcode_master_id
        End If

        dg_price_list.DataSource = bs
        For Each clm As DataGridViewColumn In dg_price_list.Columns
            clm.Visible = False
        Next
        dg_price_list.Columns("price_list_master_en_name").Visible = True
        dg_price_list.Columns("price_list_master_ar_name").Visible = True
        dg_price_list.Columns("sales_price").Visible = True
        dg_price_list.Columns("net_price").Visible = True
        dg_price_list.Columns("max_discount").Visible = True

        If barcode_master_id <> 0 Then
            Dim bs_specific As New BindingSource
            bs_specific.DataSource = dst_item
            bs_specific.DataMember = "barcodespecific"

            bs_specific.Filter = "barcode_master_id=" & barcode_master_id
            lst_barcode_specific.DataSource = bs_specific
            lst_barcode_specific.DisplayMember = "specific_name"
            lst_barcode_specific.ValueMember = "specifications_id"
        End If
    End Sub
    Private Sub frm_item_price_list_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The designer also raises Load, and this check keeps the database call out of it.
        If Not Me.DesignMode Then
            load_units_master()
        End If
    End Sub

    Private Sub btn_clear_record_Click(sender As Object, e As EventArgs) Handles btn_clear_record.Click

        ' Clear_form has set item_master_id to 0, so the reload runs for item 0 with the combo's
        ' current value. The blank row's six values must follow the item table's column order.
        Clear_form()
        load_item_price_list(item_master_id, cmb_barcode.SelectedValue)

        dst_item.Tables("item").Rows.Add(0, "", "", 0, True, Now())
    End Sub

    Private Sub btn_find_record_Click(sender As Object, e As EventArgs) Handles btn_find_record.Click
        Dim my_find As New fnd_item_master
        If my_find.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Clear_form()
            If IsNothing(my_find.selected_record) Then

            Else
                ' The item id comes from the row chosen in the find dialog. The barcode is
                ' selected again after the load so the combo matches that row.
                item_master_id = my_find.selected_record.Cells("item_master_id").Value
                load_item_price_list(item_master_id, IsNull(my_find.selected_record.Cells("barcode_master_id").Value, 0))
                cmb_barcode.SelectedValue = IsNull(my_find.selected_record.Cells("barcode_master_id").Value, 0)

            End If
        End If
    End Sub
    ''' <summary>
    ''' Joins the item_price_list_id of every itemprice row whose status isn't "new". For example,
    ''' stored rows 4 and 9 plus one new row give "4,9". If every row is new or the table is empty,
    ''' Nothing is returned.
    ''' </summary>
    Function get_old_price_list() As String
        Dim record_list As String
        For Each row As DataRow In dst_item.Tables("itemprice").Rows
            If row("status") <> "new" Then
                If record_list = Nothing Then
                    record_list = row.Item("item_price_list_id")
                Else
                    record_list = record_list & "," & row.Item("item_price_list_id")
                End If
            End If
        Next
        Return record_list
    End Function
    ''' <summary>
    ''' Reuses the caller's transactional command, clearing its parameters first. Sends the item id
    ''' with the stored-row id list, or 0 when there is none. On failure it rolls back the shared
    ''' transaction, shows the error and rethrows, so update_item_master never reaches its commit.
    ''' </summary>
    Sub delete_item_price_list(ByVal cmd As SqlCommand)
        Try

            Dim list = get_old_price_list()
            cmd.Parameters.Clear()
            cmd.CommandText = "delete_inv_item_price_list"
            cmd.Parameters.Add("@item_master_id", item_master_id)
            If IsNothing(list) Then
                cmd.Parameters.Add("@item_price_list_id_array", 0)
            Else
                cmd.Parameters.Add("@item_price_list_id_array", list)
            End If
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Maps one itemprice row onto the update procedure's parameters, with cost_master_id fixed at
    ''' 0. Failure handling matches the delete helper: roll back, show the error, rethrow.
    ''' </summary>
    Sub update_item_price_list(ByVal cmd As SqlCommand, ByVal dr As DataRow)
        Try


            cmd.Parameters.Clear()
            cmd.CommandText = "update_inv_item_price_list"
            cmd.Parameters.Add("@item_price_list_id", dr.Item("item_price_list_id"))
            cmd.Parameters.Add("@item_master_id", dr.Item("item_master_id"))
            cmd.Parameters.Add("@barcode_master_id", dr.Item("barcode_master_id"))
            cmd.Parameters.Add("@price_list_master_id", dr.Item("price_list_master_id"))
            cmd.Parameters.Add("@sales_price", dr.Item("sales_price"))
            cmd.Parameters.Add("@net_price", dr.Item("net_price"))
            cmd.Parameters.Add("@max_discount", dr.Item("max_discount"))
            cmd.Parameters.Add("@cost_master_id", 0)
            cmd.Parameters.Add("@active", dr.Item("active"))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' All calls share one command bound to myTrans. The delete runs before any row update, and the
    ''' commit happens only after every row has been sent.
    ''' </summary>
    Sub update_item_master()
        Dim cmd As SqlCommand

        cmd = Connect.CreateCommand

        cmd.CommandType = CommandType.StoredProcedure
        ' Start a local transaction
        myTrans = Connect.BeginTransaction()
        ' Assign transaction object for a pending local transaction
        cmd.Connection = Connect
        cmd.Transaction = myTrans

        Try
            cmd.CommandType = CommandType.StoredProcedure
            delete_item_price_list(cmd)
            ' Every row is sent, whether new, edited or untouched, because changes in dst_item are
            ' accepted as they are made and no row state is left to tell them apart.
            For Each row As DataRow In dst_item.Tables("itemprice").Rows
                update_item_price_list(cmd, row)
            Next

            myTrans.Commit()

            ' The reload refreshes dst_item and the bindings from the database after the commit.
            load_item_price_list(item_master_id, cmb_barcode.SelectedValue)
            MsgBox("item updated successfully", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        Catch e As Exception
            Try
                myTrans.Dispose()
                MsgBox(e.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Catch ex2 As SqlException
                ' This catch block will handle any errors that may have occurred
                ' on the server that would cause the rollback to fail, such as
                ' a closed connection.
                If Not myTrans.Connection Is Nothing Then
                    Console.WriteLine("An exception of type " + ex2.GetType().ToString() +
                      " was encountered while attempting to roll back the transaction.")
                End If
            End Try

            Console.WriteLine("An exception of type " + e.GetType().ToString() +
              "was encountered while inserting the data.")
            Console.WriteLine("Neither record was written to database.")
        Finally
            myTrans.Dispose()
        End Try
    End Sub
    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click
        update_item_master()
    End Sub
    ''' <summary>
    ''' Collects the price_list_master_id values already used for the selected barcode, or for the
    ''' item when no barcode is selected, skipping the one passed in. For example, lists 1, 2 and 3
    ''' with current 2 give "1,3", and 0 excludes nothing. Returns Nothing when no other row exists.
    ''' </summary>
    Function get_selected_price_list(ByVal current_price_list_master_id As Integer) As String
        Dim list As String
        Dim selected_record() As DataRow
        If Not IsNothing(cmb_barcode.SelectedValue) Then
            selected_record = dst_item.Tables("itemprice").Select("barcode_master_id=" & cmb_barcode.SelectedValue)
        Else
            selected_record = dst_item.Tables("itemprice").Select("item_master_id=" & item_master_id)

        End If

        For Each row As DataRow In selected_record
            If Not row("price_list_master_id") = current_price_list_master_id Then
                If list = Nothing Then
                    list = row.Item("price_list_master_id")
                Else
                    list = list & "," & row.Item("price_list_master_id")
                End If
            End If

        Next
        Return list
    End Function
    Private Sub btn_sub_add_Click(sender As Object, e As EventArgs) Handles btn_sub_add.Click
        If Not IsNothing(dst_item) Then
            ' The dialog receives dst_item itself, so its edits land in the shared DataSet. OK
            ' accepts them and refilters the grid for the current barcode; Cancel rejects
            ' dst_item's pending changes. An item_price_list_id of 0 marks an addition.
            Dim add_price_list As New frm_edit_item_price
            add_price_list.selected_price_list = get_selected_price_list(0)
            add_price_list.dst_price_list = dst_item
            add_price_list.item_master_id = item_master_id
            add_price_list.barcode_master_id = cmb_barcode.SelectedValue
            add_price_list.item_price_list_id = 0
            If add_price_list.ShowDialog() = Windows.Forms.DialogResult.OK Then
                add_price_list.dst_price_list.AcceptChanges()
                dst_item = add_price_list.dst_price_list
                dst_item.AcceptChanges()
                load_price_grid(cmb_barcode.SelectedValue)
            Else
                dst_item.RejectChanges()
            End If

        End If
    End Sub

    Private Sub btn_sub_edit_Click(sender As Object, e As EventArgs) Handles btn_sub_edit.Click
        If Not IsNothing(dg_price_list.CurrentRow) Then
            Dim edit_price_list As New frm_edit_item_price
            ' Passing the current row's price list id keeps it out of the taken list handed to the
            ' dialog, while the other lists for this barcode stay in it.
            edit_price_list.selected_price_list = get_selected_price_list(dg_price_list.CurrentRow.Cells("price_list_master_id").Value)
            edit_price_list.dst_price_list = dst_item
            edit_price_list.item_master_id = item_master_id
            edit_price_list.barcode_master_id = cmb_barcode.SelectedValue
            edit_price_list.item_price_list_id = dg_price_list.CurrentRow.Cells("item_price_list_id").Value
            If edit_price_list.ShowDialog() = Windows.Forms.DialogResult.OK Then
                edit_price_list.dst_price_list.AcceptChanges()
                dst_item = edit_price_list.dst_price_list
                dst_item.AcceptChanges()
                load_price_grid(cmb_barcode.SelectedValue)
            Else
                edit_price_list.dst_price_list.RejectChanges()
            End If
        End If
    End Sub

    Private Sub cmb_barcode_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_barcode.SelectedValueChanged
        ' When a numeric barcode id is selected, the unit and factor are copied from that
        ' barcode's row. The price grid and barcode specifics are then refiltered to it.
        If IsNumeric(cmb_barcode.SelectedValue) Then
            cmb_units_master.SelectedValue = cmb_barcode.SelectedItem("unit_master_id")
            txt_factor.Text = cmb_barcode.SelectedItem("factor")
            load_price_grid(cmb_barcode.SelectedValue)
        End If
    End Sub

    Private Sub btn_sub_delete_Click(sender As Object, e As EventArgs) Handles btn_sub_delete.Click
        If Not IsNothing(dg_price_list.CurrentRow) Then
            ' Nothing reaches the database here. The removal takes effect only through the next
            ' save.
            Dim msg = MsgBox("Are you sure you want to remove current price list for selected item?", MsgBoxStyle.YesNo, MessageBoxIcon.None)
            If msg = Windows.Forms.DialogResult.Yes Then
                ' The bound row's DataRow is deleted (Mono's grid, told to remove the row, drops only
                ' its own). AcceptChanges then drops it
                ' from itemprice, so Save leaves it out of both the id list and the updates.
                dg_price_list.CurrentRow.DataBoundItem.Delete()
                dg_price_list.EndEdit()
                dst_item.AcceptChanges()
                Exit Sub
            End If

        End If
    End Sub
#End Region

End Class
