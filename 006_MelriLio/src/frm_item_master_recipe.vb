' Edits an item's recipe: the component items, quantities, units and factors kept in
' inv_item_master_assembly, optionally per barcode of the main item. Loading runs one batch query
' into dst_item (item, specifications, barcodes and assembly rows), and picking a barcode filters
' the grid to that barcode's rows. Add, edit, delete and copy actions change only the in-memory
' "assembly" table. Nothing reaches the database until update_item_master runs, which in one
' transaction calls the delete procedure, upserts every remaining row, commits and reloads. Rows
' read from the database carry status "old"; rows created in the form carry "new".
Imports System.ComponentModel
Imports System.Data.SqlClient
Public Class frm_item_master_recipe
    Inherits myform
    ''' <summary>
    ''' Replaced on every load; its "assembly" table is the working copy that the grid edits and
    ''' that update_item_master writes back.
    ''' </summary>
    Dim dst_item As DataSet
    Dim id As Integer
    ''' <summary>
    ''' The main item whose recipe is shown; Clear_form sets it to 0, and a load sets it only when
    ''' the item row is found.
    ''' </summary>
    Public item_master_id As Integer

    ''' <summary>
    ''' Swaps dst_item for an empty DataSet with no tables, so code that looks up Tables("assembly")
    ''' has nothing to work on until the next load.
    ''' </summary>
    Sub Clear_form()

        item_master_id = 0
        txt_item_code.Text = ""

        chk_active.Checked = True

        dst_item = New DataSet

        cmb_barcode.DataSource = Nothing
    End Sub


    ''' <summary>
    ''' Fills the unit combo from a stored procedure asked for active units, showing the Arabic or
    ''' English name by language while keeping unit_master_id as the value; on error the message is
    ''' shown and the combo keeps its old binding.
    ''' </summary>
    Sub load_units_master()
        Try


            Dim str_unit_master As String = "load_inv_unit_master"
            Dim cmd_unit_master As New SqlCommand(str_unit_master, Connect)
            cmd_unit_master.CommandType = CommandType.StoredProcedure
            cmd_unit_master.Parameters.Add("@active", 1)

            Dim dta_unit_master As New SqlDataAdapter(cmd_unit_master)
            Dim unitmaster_dst As New DataSet
            dta_unit_master.Fill(unitmaster_dst, "inv_unit_master")
            cmb_units_master.DataSource = unitmaster_dst.Tables("inv_unit_master")

            If Selected_Language = "arabic" Then
                cmb_units_master.DisplayMember = "unit_master_ar_name"
            Else
                cmb_units_master.DisplayMember = "unit_master_en_name"
            End If

            cmb_units_master.ValueMember = "unit_master_id"
        Catch ex As Exception
            MsgBox(ex)
        End Try

    End Sub


    ''' <summary>
    ''' The order of the five SELECTs fixes the table indexes 0 to 4 that both loaders rename, so
    ''' adding or reordering a statement shifts every table name.
    ''' </summary>
    Function Get_Sql() As String

        Dim strsql As String
        strsql = ""
        ' Turning 0 into NULL makes the ISNULL in the last query compare the column with itself:
        ' barcode 0 returns the item's assembly rows for every barcode, while 12 returns only rows
        ' whose main_barcode_master_id is 12. Rows with a NULL main_barcode_master_id never match,
        ' because NULL = NULL is not true.
        strsql += "if @main_barcode_master_id = 0 set @main_barcode_master_id = null;"

        strsql += "select * from inv_item_master where item_master_id = @main_item_master_id;"
        strsql += "select *,(select  specifications_en_name from inv_specifications_master  where inv_specifications_master.specifications_id=inv_item_master_specifications.specifications_id) as [specific_name]  from inv_item_master_specifications where item_master_id=@main_item_master_id ;"
        strsql += "select *  from inv_barcode_master where item_master_id=@main_item_master_id;"
        strsql += "select *,(select  specifications_en_name from inv_specifications_master   where inv_specifications_master.specifications_id=inv_barcode_specifications.specifications_id) as [specific_name]  from inv_barcode_specifications where item_master_id=@main_item_master_id ;"

        ' Each component is joined twice to inv_unit_master: once through its own item for the
        ' basic unit, and once through the recipe row's unit. The constant 'old' status marks
        ' every loaded row as already stored.
        strsql += "SELECT     inv_item_master.item_master_en_name, inv_item_master.item_master_ar_name, inv_item_master_assembly.qty, " & _
                       "                       inv_unit_master.unit_master_en_name, inv_unit_master.unit_master_ar_name, inv_unit_master_1.unit_master_en_name AS basic_unit_en_name, " & _
                       "                       inv_unit_master_1.unit_master_ar_name AS basic_unit_ar_name, inv_item_master_assembly.assembly_id, " & _
                       "                       inv_item_master_assembly.main_item_master_id, inv_item_master_assembly.main_barcode_master_id, inv_item_master_assembly.item_master_id, " & _
                       "                       inv_item_master_assembly.barcode_master_id, inv_item_master_assembly.unit_master_id, inv_item_master_assembly.factor, " & _
                       "                       inv_item_master.unit_master_id AS basic_unit_master_id, 'old' AS status" & _
                       " FROM         inv_unit_master AS inv_unit_master_1 INNER JOIN" & _
                       "                       inv_item_master ON inv_unit_master_1.unit_master_id = inv_item_master.unit_master_id INNER JOIN" & _
                       "                       inv_item_master_assembly INNER JOIN" & _
                       "                       inv_unit_master ON inv_item_master_assembly.unit_master_id = inv_unit_master.unit_master_id ON " & _
                       "                       inv_item_master.item_master_id = inv_item_master_assembly.item_master_id" & _
                       " WHERE     (inv_item_master_assembly.main_item_master_id = @main_item_master_id) AND " & _
                       "                       (inv_item_master_assembly.main_barcode_master_id = ISNULL(@main_barcode_master_id, inv_item_master_assembly.main_barcode_master_id))  ;"
        Return strsql
    End Function

    Sub load_inv_item_master_assembly(main_item_master_id As Integer, main_barcode_master_id As Integer)
        Try


            dst_item = New DataSet
            Dim strsql As String

            strsql = Get_Sql()



            Dim cmd As New SqlCommand(strsql, Connect)
            cmd.CommandType = CommandType.Text

            cmd.Parameters.Add("@main_item_master_id", main_item_master_id)
            cmd.Parameters.Add("@main_barcode_master_id", main_barcode_master_id)
            Dim dta As New SqlDataAdapter(cmd)
            ' Filling several result sets under one name yields tables named
            ' load_inv_item_master_assembly, load_inv_item_master_assembly1 and so on, so they are
            ' renamed by position right after.
            dta.Fill(dst_item, "load_inv_item_master_assembly")
            dst_item.Tables(0).TableName = "item"
            dst_item.Tables(1).TableName = "itemspecific"
            dst_item.Tables(2).TableName = "barcode"
            dst_item.Tables(3).TableName = "barcodespecific"
            dst_item.Tables(4).TableName = "assembly"


            ' The units are reloaded before the item row is read, so the combo can take the item's
            ' own unit below.
            load_units_master()

            If dst_item.Tables("item").Rows.Count > 0 Then
                txt_item_name.Text = dst_item.Tables("item").Rows(0).Item("item_master_en_name")
                ' Without a barcode, the header shows the item's base unit with factor 1; a
                ' barcode's unit and factor come from cmb_barcode_SelectedValueChanged instead.
                If main_barcode_master_id = 0 Then
                    cmb_units_master.SelectedValue = dst_item.Tables("item").Rows(0).Item("unit_master_id")
                    txt_factor.Text = 1
                End If
                item_master_id = main_item_master_id
            Else
                ' For an unknown item the barcode combo and grid stay as they were, and
                ' item_master_id keeps its previous value.
                Exit Sub
            End If

            ' Binding a non-empty table selects its first row, which raises SelectedValueChanged
            ' and so loads the grid for that barcode.
            cmb_barcode.DataSource = dst_item.Tables("barcode")
            cmb_barcode.DisplayMember = "barcode"
            cmb_barcode.ValueMember = "barcode_master_id"

            ' An item with no barcodes never raises a numeric selection, so the grid is loaded
            ' here with no filter and shows all its assembly rows.
            If cmb_barcode.Items.Count = 0 Then
                cmb_barcode.Enabled = False
                load_selected_assembly(0)
            Else
                cmb_barcode.Enabled = True
            End If

            cmb_barcode.SelectedValue = main_barcode_master_id

        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the grid through a fresh BindingSource over the "assembly" table. A barcode of 0
    ''' applies no filter; 12 applies the row filter "main_barcode_master_id=12". Rows outside the
    ''' filter stay in the table and are still saved.
    ''' </summary>
    Sub load_selected_assembly(main_barcode_master_id As Integer)
        Dim bind_assembly As BindingSource = New BindingSource()
        bind_assembly.DataSource = dst_item
        bind_assembly.DataMember = "assembly"
        If main_barcode_master_id <> 0 Then
            bind_assembly.Filter = "main_barcode_master_id=" & main_barcode_master_id
        End If

        Me.dg_recipe_list.DataSource = bind_assembly
        ' Every column is hidden and locked first; then only the language's item and unit names,
        ' factor and an editable qty (shown to three decimals) are shown.
        For Each column As DataGridViewColumn In Me.dg_recipe_list.Columns
            column.Visible = False
            column.ReadOnly = True
        Next
        If Selected_Language = "arabic" Then
            Me.dg_recipe_list.Columns("item_master_ar_name").Visible = True
            Me.dg_recipe_list.Columns("unit_master_ar_name").Visible = True
        Else
            Me.dg_recipe_list.Columns("item_master_en_name").Visible = True
            Me.dg_recipe_list.Columns("unit_master_en_name").Visible = True
        End If
        Me.dg_recipe_list.Columns("qty").Visible = True
        Me.dg_recipe_list.Columns("qty").DefaultCellStyle.Format = "0.000"
        Me.dg_recipe_list.Columns("qty").ReadOnly = False
        Me.dg_recipe_list.Columns("factor").Visible = True


        If main_barcode_master_id <> 0 Then
            Dim bind_specific As BindingSource = New BindingSource()
            bind_specific.DataSource = dst_item
            bind_specific.DataMember = "barcodespecific"
            bind_specific.Filter = "barcode_master_id=" & main_barcode_master_id

        End If
    End Sub

    ''' <summary>
    ''' In the designer there is no connection, so data loading is skipped.
    ''' </summary>
    Private Sub frm_item_master_recipe_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        If DesignMode = True Then Exit Sub

        ' Loads the units and the branch parameter values used by get_specification_array.
        load_units_master()
        load_inventory_pramaters()

    End Sub

    Private Sub btn_clear_record_Click(sender As System.Object, e As System.EventArgs) Handles btn_clear_record.Click
        ' Clear_form sets item_master_id to 0 and unbinds the barcode combo, so the load below
        ' runs for item 0, with the barcode value read from an unbound combo.
        Clear_form()

        load_inv_item_master_assembly(item_master_id, cmb_barcode.SelectedValue)
        ' Appends a placeholder row to the item table, filling its first six columns by position.
        dst_item.Tables("item").Rows.Add(0, "", "", 0, True, Now)

    End Sub
    ''' <summary>
    ''' Holds the parameter rows read by load_inventory_pramaters; get_specification_array reads its
    ''' first table.
    ''' </summary>
    Dim dst_specific_array As DataSet
    Sub load_inventory_pramaters()
        Try
            dst_specific_array = New DataSet
            ' Filters on one fixed sys_parameter_id for the branch in branch_master_id.
            Dim str As String = "select value  from sys_parameter_value where sys_parameter_id = 35 and branch_master_id=@branch_master_id"

            Dim cmd As New SqlCommand(str, Connect)
            cmd.CommandType = CommandType.Text

            cmd.Parameters.Add("@branch_master_id", branch_master_id)

            Dim dta As New SqlDataAdapter(cmd)
            Dim dst As New DataSet
            dta.Fill(dst_specific_array, "sys_parameter_value")
            cmd.Dispose()


        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Joins the value column of every parameter row with commas, e.g. rows "a" and "b" give "a,b".
    ''' With no tables it returns "", but with an empty table it returns Nothing, since the string
    ''' is never assigned.
    ''' </summary>
    Function get_specification_array() As String
        If dst_specific_array.Tables.Count > 0 Then
            Dim specification_str As String
            For Each dr As DataRow In dst_specific_array.Tables(0).Rows
                If IsNothing(specification_str) Then
                    specification_str = dr.Item("value")
                Else
                    specification_str = specification_str & "," & dr.Item("value")

                End If


            Next
            Return specification_str
        Else : Return ""
        End If

    End Function

    Private Sub btn_find_record_Click(sender As System.Object, e As System.EventArgs) Handles btn_find_record.Click
        Dim fnd As New fnd_item_master
        If fnd.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The form is cleared only after the dialog returns OK, so cancelling keeps the
            ' current recipe.
            Clear_form()
            If Not IsNothing(fnd.selected_record) Then
                item_master_id = fnd.selected_record.Cells("item_master_id").Value
                ' Loading with barcode 0 brings in the assembly rows of all barcodes; selecting
                ' the first barcode then filters the grid to it.
                load_inv_item_master_assembly(item_master_id, 0)
                If cmb_barcode.Items.Count > 0 Then cmb_barcode.SelectedIndex = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a comma list of the assembly_id of each row still in the table with status "old",
    ''' e.g. "4,9", or Nothing when there is none. Rows removed through btn_sub_delete are already
    ''' gone from the table, so they are not listed.
    ''' </summary>
    Function get_old_recipe() As String
        Dim recipe_id As String = Nothing
        For Each dr As DataRow In dst_item.Tables("assembly").Rows

            If dr.Item("status") = "old" Then
                If recipe_id = Nothing Then recipe_id = dr.Item("assembly_id") Else recipe_id = recipe_id & "," & dr.Item("assembly_id")
            End If
        Next
        Return recipe_id
    End Function
    ''' <summary>
    ''' Runs on the caller's command, so it shares update_item_master's transaction. It passes the
    ''' procedure the list of kept ids, or 0 when none, along with the current item and selected
    ''' barcode.
    ''' </summary>
    Sub delete_item_assembly(cmd As SqlCommand)
        Try
            Dim recipe_array As String = get_old_recipe()
            cmd.Parameters.Clear()
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "delete_inv_item_master_assembly"
            If IsNothing(recipe_array) Then
                cmd.Parameters.Add("@assembly_id_array", 0)
            Else
                cmd.Parameters.Add("@assembly_id_array", recipe_array)
            End If



            cmd.Parameters.Add("@item_master_id", item_master_id)
            cmd.Parameters.Add("@barcode_master_id", IsNull(cmb_barcode.SelectedValue, 0))
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            ' Rolls back the shared transaction kept in myTrans, which update_item_master began.
            myTrans.Rollback()
            MsgBox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds an upsert keyed on assembly_id: when no row has that id it inserts, otherwise it
    ''' updates every column and stamps modifiy_date. A row added with assembly_id 0 therefore goes
    ''' down the insert branch whenever no stored row has id 0.
    ''' </summary>
    Function getupdatesql() As String
        Dim strsql As String
        strsql = ""
        strsql += "declare @check int ;set @check = (select count(assembly_id) from inv_item_master_assembly where assembly_id=@assembly_id); "

        strsql += "if @check = 0   begin    insert into inv_item_master_assembly (main_item_master_id,main_barcode_master_id,item_master_id,barcode_master_id,qty,unit_master_id,factor) values ( @main_item_master_id,@main_barcode_master_id,@item_master_id,@barcode_master_id,@qty,@unit_master_id,@factor);   end  "

        strsql += "if @check > 0    begin   update inv_item_master_assembly set main_item_master_id=@main_item_master_id,main_barcode_master_id=@main_barcode_master_id,item_master_id=@item_master_id,barcode_master_id=@barcode_master_id,qty=@qty,unit_master_id=@unit_master_id,factor=@factor ,modifiy_date=(getdate()) where assembly_id=@assembly_id;   end "
        Return strsql
    End Function
    ''' <summary>
    ''' Clears the previous row's parameters and binds each column of dr by name, so it can be
    ''' called once per row on the same command.
    ''' </summary>
    Sub update_item_assembly(cmd As SqlCommand, dr As DataRow)
        Try

            cmd.Parameters.Clear()
            cmd.CommandType = CommandType.Text
            cmd.CommandText = getupdatesql()
            cmd.Parameters.Add("@assembly_id", dr.Item("assembly_id"))
            cmd.Parameters.Add("@main_item_master_id", dr.Item("main_item_master_id"))
            cmd.Parameters.Add("@main_barcode_master_id", dr.Item("main_barcode_master_id"))
            cmd.Parameters.Add("@item_master_id", dr.Item("item_master_id"))
            cmd.Parameters.Add("@barcode_master_id", dr.Item("barcode_master_id"))
            cmd.Parameters.Add("@qty", dr.Item("qty"))
            cmd.Parameters.Add("@unit_master_id", dr.Item("unit_master_id"))
            cmd.Parameters.Add("@factor", dr.Item("factor"))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex)
        End Try



    End Sub


    ''' <summary>
    ''' The order matters: the delete runs first with the ids of rows still marked "old", then every
    ''' row in the table is upserted, then the work is committed and the form reloaded.
    ''' </summary>
    Sub update_item_master()

        Dim objCommand As SqlCommand = Connect.CreateCommand()

        ' The transaction is kept in the myTrans field so the helpers' catch blocks can roll it
        ' back.
        myTrans = Connect.BeginTransaction(IsolationLevel.ReadCommitted, "update_item_master")
        objCommand.Connection = Connect
        objCommand.Transaction = myTrans
        Try

            objCommand.CommandType = CommandType.StoredProcedure
            delete_item_assembly(objCommand)
            ' Walks all rows, both "old" and "new", so edited quantities on stored rows are
            ' updated in place and added rows are inserted.
            For Each dr As DataRow In dst_item.Tables("assembly").Rows
                update_item_assembly(objCommand, dr)

            Next

            myTrans.Commit()
            ' Read before the reload, since load_inv_item_master_assembly rebinds the combo and
            ' its selection.
            Dim selected_barcode As Integer = cmb_barcode.SelectedValue
            load_inv_item_master_assembly(item_master_id, 0)
            If selected_barcode <> 0 Then cmb_barcode.SelectedValue = selected_barcode
            MsgBox("item updated successfully")

        Catch ex As Exception
            Try
                ' Disposing an uncommitted SqlTransaction rolls it back.
                myTrans.Dispose()
                MsgBox(ex.Message)
            Catch ex2 As SqlException
                If myTrans.Connection IsNot Nothing Then
                    Console.WriteLine("An exception of type " & ex2.GetType().ToString() & " " & "was encountered while attempting to roll back the transaction.")
                End If
            End Try

            Console.WriteLine("An exception of type " & ex.GetType().ToString() & "was encountered while inserting the data.")
            Console.WriteLine("Neither record was written to database.")
        Finally
            myTrans.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Shared by update_item_master and the delete and upsert helpers that run inside its
    ''' transaction.
    ''' </summary>
    Dim myTrans As SqlTransaction

    Private Sub btn_update_record_Click(sender As System.Object, e As System.EventArgs) Handles btn_update_record.Click
        update_item_master()
    End Sub

    Sub Add_Item(item_master_en_name As String, item_master_ar_name As String, qty As Decimal, unit_master_en_name As String, unit_master_ar_name As String, basic_unit_en_name As String,
                 basic_unit_ar_name As String, basic_unit_master_id As Integer, assembly_id As Integer, main_item_master_id As Integer, main_barcode_master_id As Integer, item_master_id As Integer, barcode_master_id As Integer,
                 unit_master_id As Integer, factor As Decimal, status As String)

        Dim dr As DataRow
        ' Rows.Add() with no arguments appends a row of default values, and each column is then
        ' set by name, so the argument order does not need to match the query's column order.
        dr = dst_item.Tables("assembly").Rows.Add()

        dr.Item("basic_unit_en_name") = basic_unit_en_name
        dr.Item("basic_unit_ar_name") = basic_unit_ar_name
        dr.Item("basic_unit_master_id") = basic_unit_master_id
        dr.Item("item_master_en_name") = item_master_en_name
        dr.Item("item_master_ar_name") = item_master_ar_name
        dr.Item("unit_master_en_name") = unit_master_en_name
        dr.Item("unit_master_ar_name") = unit_master_ar_name
        dr.Item("assembly_id") = assembly_id
        dr.Item("main_item_master_id") = main_item_master_id
        dr.Item("main_barcode_master_id") = main_barcode_master_id
        dr.Item("item_master_id") = item_master_id
        dr.Item("barcode_master_id") = barcode_master_id
        dr.Item("qty") = qty
        dr.Item("unit_master_id") = unit_master_id
        dr.Item("factor") = factor
        dr.Item("status") = status

    End Sub
    Private Sub btn_sub_add_Click(sender As System.Object, e As System.EventArgs) Handles btn_sub_add.Click
        ' Only guards the state before any load; after Clear_form dst_item is a DataSet with no
        ' tables.
        If IsNothing(dst_item) Then Exit Sub
        Dim fnd As New fnd_item_master

        If fnd.ShowDialog = Windows.Forms.DialogResult.OK Then

            If Not IsNothing(fnd.selected_record) Then

                ' The new component gets qty 1, assembly_id 0 and status "new", with the current
                ' item and selected barcode as its parent. Its basic unit columns take the found
                ' item's unit, so a save inserts it.
                Add_Item(fnd.selected_record.Cells("item_master_en_name").Value,
                         IsNull(fnd.selected_record.Cells("item_master_ar_name").Value, ""),
                         1,
                         IsNull(fnd.selected_record.Cells("unit_master_en_name").Value, ""),
                         IsNull(fnd.selected_record.Cells("unit_master_ar_name").Value, ""),
                         IsNull(fnd.selected_record.Cells("unit_master_en_name").Value, ""), IsNull(fnd.selected_record.Cells("unit_master_ar_name").Value, ""),
                         IsNull(fnd.selected_record.Cells("unit_master_id").Value, 0), 0, item_master_id,
                         IsNull(cmb_barcode.SelectedValue, 0), fnd.selected_record.Cells("item_master_id").Value, IsNull(fnd.selected_record.Cells("barcode_master_id").Value, 0), fnd.selected_record.Cells("unit_master_id").Value, fnd.selected_record.Cells("factor").Value, "new")
                ' Save walks every row whatever its RowState, so marking rows unchanged here does
                ' not keep them out of the save. Only the assembly table is accepted: under Mono the
                ' DataSet's AcceptChanges also reset cmb_barcode to no size (the next row went under 0).
                dst_item.Tables("assembly").AcceptChanges()

                ' Rebinding with the current barcode filter makes the new row visible in the grid.
                load_selected_assembly(cmb_barcode.SelectedValue)
            Else
                ' Reached when the dialog returns OK with no record picked, and drops every
                ' pending change in dst_item.
                dst_item.RejectChanges()
            End If
        End If
    End Sub

    Private Sub cmb_barcode_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cmb_barcode.SelectedValueChanged
        ' Skips selections whose value is not a number, as happens while the combo is being bound
        ' or cleared.
        If IsNumeric(cmb_barcode.SelectedValue) Then
            ' Copies the chosen barcode row's unit and factor into the header, using IsNull with 1
            ' for the factor, then refilters the grid to that barcode.
            cmb_units_master.SelectedValue = cmb_barcode.SelectedItem("unit_master_id")
            txt_factor.Text = IsNull(cmb_barcode.SelectedItem("factor"), 1)

            load_selected_assembly(cmb_barcode.SelectedValue)
        End If
    End Sub

    Private Sub btn_sub_delete_Click(sender As System.Object, e As System.EventArgs) Handles btn_sub_delete.Click
        If Not IsNothing(dg_recipe_list.CurrentRow) Then
            If MsgBox("Are you sure you want to remove selected recipe?", MsgBoxStyle.YesNo) = DialogResult.Yes Then
                ' The bound row's DataRow is deleted: Mono's grid, told to remove the row, drops only its own.
                dg_recipe_list.CurrentRow.DataBoundItem.Delete()
                dg_recipe_list.EndEdit()
                ' Accepting after Delete removes the row from the table outright, so neither
                ' get_old_recipe nor the save loop sees it again.
                dst_item.Tables("assembly").AcceptChanges()
            End If
        End If
    End Sub

    Private Sub btn_sub_edit_Click(sender As System.Object, e As System.EventArgs) Handles btn_sub_edit.Click
        If IsNothing(dg_recipe_list.CurrentRow) Then Exit Sub
        Dim rr As DataGridViewRow = dg_recipe_list.CurrentRow

        ' The dialog is filled from the current grid row before it is shown; its unit list is
        ' loaded first so the row's unit can be selected.
        Dim edt_recipe As New frm_edit_item_recipe

        edt_recipe.load_units_master()
        If Selected_Language = "arabic" Then
            edt_recipe.txt_item_name.Text = rr.Cells("item_master_ar_name").Value
            edt_recipe.lblbasic_unit.Text = IsNull(rr.Cells("basic_unit_ar_name").Value, "")
        Else
            edt_recipe.txt_item_name.Text = rr.Cells("item_master_en_name").Value
            edt_recipe.lblbasic_unit.Text = IsNull(rr.Cells("basic_unit_en_name").Value, "")
        End If

        edt_recipe.cmb_unit_master.SelectedValue = rr.Cells("unit_master_id").Value
        edt_recipe.txt_factor.Text = rr.Cells("factor").Value
        edt_recipe.txt_qty.Text = rr.Cells("qty").Value


        If edt_recipe.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The text values are written into the bound row's qty and factor columns, and the
            ' unit names are copied from the chosen unit's own row so both languages stay in step.
            rr.Cells("qty").Value = edt_recipe.txt_qty.Text
            rr.Cells("unit_master_id").Value = edt_recipe.cmb_unit_master.SelectedValue
            rr.Cells("factor").Value = edt_recipe.txt_factor.Text
            rr.Cells("unit_master_ar_name").Value = edt_recipe.cmb_unit_master.SelectedItem.row("unit_master_ar_name")
            rr.Cells("unit_master_en_name").Value = edt_recipe.cmb_unit_master.SelectedItem.row("unit_master_en_name")
            dg_recipe_list.EndEdit()
            ' The row keeps its status, so a stored row is later updated by its assembly_id rather
            ' than inserted again.
            dst_item.Tables("assembly").AcceptChanges()
        End If
    End Sub

    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        ' Opens the cost form without waiting and passes it no data from this form.
        Dim printform As New frm_item_assembly_cost
        printform.Show()
    End Sub

    ''' <summary>
    ''' Runs the same batch as the main load, but into a separate DataSet, for the source item and
    ''' barcode; a barcode of 0 copies the source's rows for all its barcodes.
    ''' </summary>
    Sub copy_components(item_master_id As Integer, barcode_master_id As Integer)
        Try

            Dim item_dst As DataSet = New DataSet
            Dim strsql As String

            strsql = Get_Sql()


            Dim cmd As New SqlCommand(strsql, Connect)
            cmd.CommandType = CommandType.Text

            cmd.Parameters.Add("@main_item_master_id", item_master_id)
            cmd.Parameters.Add("@main_barcode_master_id", barcode_master_id)
            Dim dta As New SqlDataAdapter(cmd)
            dta.Fill(item_dst, "load_inv_item_master_assembly")
            item_dst.Tables(0).TableName = "item"
            item_dst.Tables(1).TableName = "itemspecific"
            item_dst.Tables(2).TableName = "barcode"
            item_dst.Tables(3).TableName = "barcodespecific"
            item_dst.Tables(4).TableName = "assembly"

            ' Each copied row is turned into a new component of the current item: status "new",
            ' assembly_id 0 so the save inserts it, and the current barcode selection as its
            ' parent.
            For Each dr As DataRow In item_dst.Tables("assembly").Rows
                dr("status") = "new"
                dr("assembly_id") = 0
                dr("main_item_master_id") = Me.item_master_id
                dr("main_barcode_master_id") = IsNull(cmb_barcode.SelectedValue, 0)
            Next
            ' Tables filled this way carry no primary key, so Merge appends the rows instead of
            ' matching them; copying the same source twice adds its components twice.
            dst_item.Tables("assembly").Merge(item_dst.Tables("assembly"), True, MissingSchemaAction.Add)
            Return
        Catch ex As Exception
            MsgBox(ex)
        End Try

    End Sub
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        Dim frm_select_item As New frm_select_item_modifier

        If (frm_select_item.ShowDialog = Windows.Forms.DialogResult.OK) Then

            ' A source with no barcode goes through IsNull with 0, which means all of that item's
            ' recipe rows.
            copy_components(frm_select_item.selected_record.Cells("item_master_id").Value, IsNull(frm_select_item.selected_record.Cells("barcode_master_id").Value, 0))
        End If
    End Sub

    Private Sub dg_recipe_list_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg_recipe_list.CellContentClick

    End Sub

    Private Sub dg_recipe_list_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg_recipe_list.CellDoubleClick
        ' RowIndex -1 is the header, so only a double-click on a data cell in the English unit
        ' name column opens the finder.
        If e.ColumnIndex = dg_recipe_list.Columns("unit_master_en_name").Index AndAlso e.RowIndex >= 0 Then
            Dim frm As New pop_find
            ' Opens a lookup over inv_unit_master showing unit name and id.
            frm.Find("select unit_master_id, unit_master_en_name", "inv_unit_master", "", "", 0, {"unit_master_en_name:Unit Name", "unit_master_id:ID"})
            Dim Current_row As DataGridViewRow = dg_recipe_list.Rows(e.RowIndex)
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Only the unit id and English name are written; the Arabic unit name cell keeps
                ' its old value.
                Current_row.Cells("unit_master_id").Value = frm.DataGridRow.Cells("unit_master_id").Value
                Current_row.Cells("unit_master_en_name").Value = frm.DataGridRow.Cells("unit_master_en_name").Value
                dg_recipe_list.EndEdit()
                dst_item.Tables("assembly").AcceptChanges()
            End If

        End If

    End Sub

    Private Sub cmb_barcode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_barcode.SelectedIndexChanged

    End Sub
End Class
