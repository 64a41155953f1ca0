' Edits goods receipt notes on a Windows Forms screen: a header (branch, warehouse, supplier,
' date, references, discount) and a grid of item lines held in the form-wide DataSet dst_doc.
' select_grn fills dst_doc from one stored procedure and rebinds the grid. Add_Item, the delete
' button and the grid edit handlers change its "details" table, and update_grid with
' update_price_row keeps totals and per-unit prices in step. Saving runs update_grn inside one
' SqlTransaction on the shared Connect. It writes the header, calls the delete and per-line
' procedures, recomputes header totals and refreshes item cost and stock, then reloads. load_data
' runs on form load and must come first, because clear_document and the grid layout need the lists
' it fills.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Public Class frm_pu_grn
    ''' <summary>
    ''' Working copy of the open document. After select_grn, table 0 is the header set, "details"
    ''' holds the item lines bound to the grid, and "units" is the third result set. Most methods
    ''' read it, so it must be loaded before any of them runs.
    ''' </summary>
    Dim dst_doc As DataSet
    Dim from_doc_ref As String
    Dim from_doc_type As Integer
    ''' <summary>
    ''' Holds the parameter values loaded by load_inventory_pramaters, which get_specification_array
    ''' joins.
    ''' </summary>
    Dim dst_specific_array As DataSet
    ''' <summary>
    ''' Transaction opened by update_grn and shared with the detail helpers, so they can roll it
    ''' back when their command fails.
    ''' </summary>
    Dim myTrans As SqlTransaction
    Dim state As String = "o"
    ''' <summary>
    ''' Privilege flags read in load_data; allow_edit_after_post decides whether a posted document
    ''' stays editable and whether the find dialog shows its posted-document option.
    ''' </summary>
    Dim allow_edit_before_post As Boolean
    Dim allow_edit_after_post As Boolean
    ''' <summary>
    ''' Loads the values of system parameter 34 for the session branch into a fresh
    ''' dst_specific_array. On failure it only shows the error, and the set is left empty.
    ''' </summary>
    Sub load_inventory_pramaters()
        Try
            dst_specific_array = New DataSet
            Dim str_sel As String = "select value  from sys_parameter_value where sys_parameter_id = 34 and branch_master_id=@branch_master_id"
            Dim cmd_sel As New SqlCommand(str_sel, Connect)
            cmd_sel.CommandType = CommandType.Text
            cmd_sel.Parameters.Add("@branch_master_id", branch_master_id)
            Dim dta_sel As New SqlDataAdapter(cmd_sel)
            Dim cmd_dst As New DataSet
            dta_sel.Fill(dst_specific_array, "sys_parameter_value")
            cmd_sel.Dispose()

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the branch list for the session company, showing Arabic or English names by
    ''' Selected_Language and using branch_master_id as the value.
    ''' </summary>
    Sub load_branch_master()
        Try

            Dim myCommand As String = "load_sys_branch_master"
            Dim Cmd As New SqlCommand(myCommand, Connect)
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Parameters.Add("@company_master_id", company_master_id)
            Dim dta_main As New SqlDataAdapter(Cmd)
            Dim ds_main As New DataSet
            Dim dt_main As DataTable
            dta_main.Fill(ds_main, "load_sys_branch_master")
            ' Setting DataSource before ValueMember can raise SelectedValueChanged while
            ' SelectedValue is still a row object, which is why the change handler checks
            ' IsNumeric before loading warehouses.
            cmb_branch_master.DataSource = ds_main.Tables("load_sys_branch_master")
            If Selected_Language = "arabic" Then
                cmb_branch_master.DisplayMember = "branch_master_ar_name"
            Else
                cmb_branch_master.DisplayMember = "branch_master_en_name"
            End If

            cmb_branch_master.ValueMember = "branch_master_id"


        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the warehouse list for the company and the branch now selected, so it runs again on
    ''' each branch change. The on_hand and avg_cost columns are constant zeros and travel with the
    ''' copy of this table handed to the item picker in btn_sub_add_Click.
    ''' </summary>
    Sub load_warehouse()
        Try

            Dim myCommand As String = "select *,0.000 as on_hand ,0.000 as avg_cost from inventory_master where branch_master_id=@branch_master_id and company_master_id=@company_master_id"
            Dim Cmd As New SqlCommand(myCommand, Connect)
            Cmd.CommandType = CommandType.Text
            Cmd.Parameters.Add("@company_master_id", company_master_id)
            Cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
            Dim dta_main As New SqlDataAdapter(Cmd)
            Dim ds_main As New DataSet
            Dim dt_main As DataTable
            dta_main.Fill(ds_main, "inventory_master")
            cmb_warehouse.DataSource = ds_main.Tables("inventory_master")
            cmb_warehouse.DisplayMember = "inventory_master_name"
            cmb_warehouse.ValueMember = "inventory_master_id"


        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the document in one transaction in this order: the header through update_grn, which
    ''' hands back the reference and id, then the delete and per-line procedures, then header totals
    ''' in SQL, then cost and stock for each line, then commit and reload. The helpers get the same
    ''' command and roll back on failure before rethrowing into the Catch here.
    ''' </summary>
    Sub update_grn()
        Dim new_doc As Boolean = True
        ' An empty reference box means the document has not been saved yet; this flag only picks
        ' the success message shown at the end.
        If txt_doc_ref.Text = "" Then
            new_doc = True
        Else
            new_doc = False
        End If

        ' Empties the connection pools. Connect itself must already be open, because
        ' BeginTransaction on a closed connection throws before the Try is entered.
        SqlConnection.ClearAllPools()
        Dim cmd As SqlCommand = Connect.CreateCommand
        cmd.CommandType = CommandType.StoredProcedure
        myTrans = Connect.BeginTransaction
        cmd.Connection = Connect
        cmd.Transaction = myTrans
        Try
            Dim doc_id As Integer = 0
            Dim doc_ref As String = Nothing
            doc_ref = txt_doc_ref.Text
            ' With an empty header table, a row is built from the combos, doc_id stays 0, and
            ' doc_ref keeps the box text, so the procedure is called with id 0. For a loaded
            ' document, the stored id and reference are used instead of the text box.
            If dst_doc.Tables(0).Rows.Count = 0 Then
                Dim dr As DataRow
                dr = dst_doc.Tables(0).Rows.Add
                dr("branch_master_id") = cmb_branch_master.SelectedValue
                dr("inventory_master_id") = cmb_warehouse.SelectedValue
                dr("supplier_id") = cmb_supplier.SelectedValue
                dst_doc.AcceptChanges()

            Else
                doc_id = IsNull(dst_doc.Tables(0).Rows(0).Item("doc_id"), 0)
                doc_ref = IsNull(dst_doc.Tables(0).Rows(0).Item("doc_ref"), "")
            End If

            cmd.CommandText = "update_grn"
            ' @doc_ref and @doc_id are InputOutput: they go in with the current values and are
            ' read back after execution, so a new document picks up whatever the procedure wrote
            ' into them.
            cmd.Parameters.Add("@doc_ref", SqlDbType.VarChar, 50).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@doc_ref").Value = doc_ref
            cmd.Parameters.Add("@document_type_id", 5)
            cmd.Parameters.Add("@doc_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@doc_id").Value = doc_id

            cmd.Parameters.Add("@doc_date", Format(dt_doc_date.Value, date_frmt))
            cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
            cmd.Parameters.Add("@from_doc_ref", from_doc_ref)

            cmd.Parameters.Add("@doc_description", txt_description.Text)
            cmd.Parameters.Add("@emp_id", login_emp_id)
            cmd.Parameters.Add("@status", state)

            cmd.Parameters.Add("@supplier_id", cmb_supplier.SelectedValue)

            cmd.Parameters.Add("@inventory_master_id", cmb_warehouse.SelectedValue)
            cmd.Parameters.Add("@supp_ref", txt_supp_ref.Text)
            ' The total discount is passed as the text box's text, not as a parsed number.
            cmd.Parameters.Add("@total_discount", txt_tot_disc_amt.Text)

            cmd.ExecuteNonQuery()
            doc_ref = IsNull(cmd.Parameters("@doc_ref").Value, "")
            doc_id = IsNull(cmd.Parameters("@doc_id").Value, "")
            ' An empty returned reference stops the save after the message, before any lines are
            ' written.
            If (doc_ref = "") Then
                MsgBox("Please,configure branch document referance", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                Exit Sub
            End If

            ' Runs before the line loop, so the list it builds holds only tran_ids of lines marked
            ' "old". Lines removed in the grid are absent from it.
            delete_purchase_details(cmd, doc_ref)

            ' Each line, new or old, goes through update_grn_details with the doc_id and doc_ref
            ' returned above.
            For Each row_details As DataRow In dst_doc.Tables("details").Rows
                update_purchase_details(cmd, row_details, doc_id, doc_ref)
            Next
            ' Header totals are recomputed from the stored lines. total_buy_price is the sum of
            ' net_price, net_buy_price adds total_discount to that sum, and total_line_discount
            ' sums line_discount. For example, lines of 100 and 50 with total_discount 5 give 150
            ' and 155. Parameters are cleared because the same command is reused.
            cmd.Parameters.Clear()
            cmd.CommandType = CommandType.Text
            cmd.CommandText = "update purchase_header set   net_buy_price=((select sum(isnull(net_price,0)) from purchase_details where doc_ref =@doc_ref) + isnull(purchase_header.total_discount,0) )," &
            "total_buy_price=(select sum(isnull(net_price,0)) from purchase_details where doc_ref =@doc_ref) , " &
            " total_line_discount=(select sum(isnull(line_discount,0)) from purchase_details where doc_ref =@doc_ref)    where doc_ref =@doc_ref"
            cmd.Parameters.Add("@doc_ref", doc_ref)
            cmd.ExecuteNonQuery()
            ' For every line, item cost and then current stock are refreshed for that line's own
            ' item, warehouse and branch, dated with the document date, still inside the
            ' transaction.
            For Each row_details As DataRow In dst_doc.Tables("details").Rows
                cmd.Parameters.Clear()
                cmd.CommandText = "update_inv_item_master_cost"
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Add("@item_master_id", row_details.Item("item_master_id"))
                cmd.Parameters.Add("@inventory_master_id", row_details.Item("inventory_master_id"))
                cmd.Parameters.Add("@branch_master_id", row_details.Item("branch_master_id"))
                cmd.Parameters.Add("@doc_date", Format(dt_doc_date.Value, date_frmt))
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
                cmd.CommandText = "update_current_inv_item_stock"
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Add("@item_master_id", row_details.Item("item_master_id"))
                cmd.Parameters.Add("@inventory_master_id", row_details.Item("inventory_master_id"))
                cmd.Parameters.Add("@branch_master_id", row_details.Item("branch_master_id"))
                cmd.Parameters.Add("@doc_date", Format(dt_doc_date.Value, date_frmt))
                cmd.ExecuteNonQuery()
            Next


            cmd.ExecuteNonQuery()


            ' After commit, the document is reloaded so the form shows the stored reference,
            ' totals and lines.
            myTrans.Commit()
            txt_doc_ref.Text = doc_ref
            select_grn(txt_doc_ref.Text)
            If new_doc = True Then

                MsgBox("Successfully Create New Goods Reeceipt Note", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Else
                MsgBox("Successfully Update Current Goods Reeceipt Note", MsgBoxStyle.OkOnly, MessageBoxIcon.None)

            End If

        Catch ex As Exception
            ' The error is shown by its message and noted on the console; the Finally disposes the
            ' transaction on every path.
            Try

                myTrans.Dispose()

                MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Catch ex2 As SqlException
                If Not (myTrans.Connection Is Nothing) Then
                    Console.WriteLine(("An exception of type " + (ex2.GetType.ToString + " was encountered while attempting to roll back the transaction.")))
                End If
            End Try

            Console.WriteLine(("An exception of type " + (ex.GetType.ToString + "was encountered while inserting the data.")))
            Console.WriteLine("Neither record was written to database.")
        Finally
            myTrans.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Writes one grid line through update_grn_details on the shared command, whose CommandType is
    ''' still StoredProcedure from update_grn. A line with status "new" is sent with tran_id 0, and
    ''' any other status sends the line's own tran_id. On failure it rolls back myTrans, shows the
    ''' error and rethrows, so update_grn stops.
    ''' </summary>
    Sub update_purchase_details(ByVal cmd As SqlCommand, ByVal dr As DataRow, ByVal doc_id As Integer, ByVal doc_ref As String)
        Try
            cmd.Parameters.Clear()
            cmd.CommandText = "update_grn_details"

            If dr.Item("status") = "new" Then
                cmd.Parameters.Add("@tran_id", 0)
            Else
                cmd.Parameters.Add("@tran_id", dr.Item("tran_id"))

            End If

            cmd.Parameters.Add("@doc_id", doc_id)
            cmd.Parameters.Add("@document_type_id", 5)

            cmd.Parameters.Add("@doc_ref", doc_ref)
            cmd.Parameters.Add("@item_master_id", dr.Item("item_master_id"))
            cmd.Parameters.Add("@barcode_master_id", dr.Item("barcode_master_id"))
            cmd.Parameters.Add("@barcode", dr.Item("barcode"))
            cmd.Parameters.Add("@unit_master_id", dr.Item("unit_master_id"))
            cmd.Parameters.Add("@factor", dr.Item("factor"))
            cmd.Parameters.Add("@buy_price", dr.Item("buy_price"))
            cmd.Parameters.Add("@qty", dr.Item("qty"))
            cmd.Parameters.Add("@net_price", dr.Item("net_price"))
            cmd.Parameters.Add("@branch_master_id", dr.Item("branch_master_id"))
            cmd.Parameters.Add("@inventory_master_id", dr.Item("inventory_master_id"))
            cmd.Parameters.Add("@line_discount", dr.Item("line_discount"))
            cmd.Parameters.Add("@actual_price", dr.Item("actual_price"))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Joins the tran_ids of lines with status "old" using commas, building on the function's own
    ''' return variable, which starts as Nothing. For old rows 3 and 7 and a new row 9 it returns
    ''' "3,7". With no old rows it returns Nothing.
    ''' </summary>
    Function get_purchase_details_tran_id_array() As String
        For Each row_details As DataRow In dst_doc.Tables("details").Rows
            If row_details.Item("status") = "old" Then
                If IsNothing(get_purchase_details_tran_id_array) Then
                    get_purchase_details_tran_id_array = row_details.Item("tran_id")
                Else
                    get_purchase_details_tran_id_array = get_purchase_details_tran_id_array & "," & row_details.Item("tran_id")
                End If

            End If
        Next
    End Function
    Sub delete_purchase_details(ByVal cmd As SqlCommand, ByVal docref As String)
        Try
            Dim array As String = get_purchase_details_tran_id_array()
            cmd.Parameters.Clear()
            cmd.CommandText = "delete_purchase_details"
            cmd.Parameters.Add("@doc_ref", docref)
            If IsNothing(array) Then
                Exit Sub
            End If
            cmd.Parameters.Add("@purchase_details_tran_id_array", array)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Resets the form to an empty document. On Error Resume Next lets each step fail on its own
    ''' without stopping the rest. select_grn("") runs before the column settings because it
    ''' recreates dst_doc and rebinds the grid. The branch is set near the end so its change handler
    ''' reloads that branch's warehouses.
    ''' </summary>
    Sub clear_document()
        On Error Resume Next
        btn_post.Enabled = True
        btn_update_record.Enabled = True
        state = "o"

        dst_doc = New DataSet
        txt_doc_ref.Text = ""
        txt_description.Text = ""
        select_grn("")
        cmb_branch_master.SelectedValue = 0
        cmb_warehouse.SelectedValue = 0


        dg_grn_details.Columns("qty").ReadOnly = False
        dg_grn_details.Columns("factor").ReadOnly = False
        dg_grn_details.Columns("net_price").ReadOnly = False
        dg_grn_details.Columns("net_price").ReadOnly = False
        dg_grn_details.Columns("buy_price").ReadOnly = False
        btn_sub_delete.Enabled = True
        btn_sub_add.Enabled = True
        cmb_supplier.Enabled = True
        dt_doc_date.Enabled = True
        ' Posting is re-enabled from the employee's Allow_Post_To_Account privilege, overriding
        ' the True set at the top.
        btn_post.Enabled = get_emp_privilage(Privilage_parameters.Allow_Post_To_Account, Nothing)(0)!sys_privilage_value
        update_grid()
        cmb_branch_master.SelectedValue = branch_master_id
        cmb_supplier.SelectedValue = 0
    End Sub
    ''' <summary>
    ''' Locks branch and warehouse while the grid has lines, because Add_Item copies both into each
    ''' line when it is added, and the save uses each line's own values for cost and stock.
    ''' </summary>
    Sub update_header()
        If dst_doc.Tables("details").Rows.Count > 0 Then

            cmb_warehouse.Enabled = False
            cmb_branch_master.Enabled = False

        Else
            cmb_warehouse.Enabled = True
            cmb_branch_master.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Loads a document by reference and rebuilds the grid. load_purchase_header_grn must return at
    ''' least three result sets: the header, the lines (renamed "details") and a third renamed
    ''' "units"; fewer makes the renames throw into the Catch. Header fields are copied only when a
    ''' header row exists, so an empty reference leaves the controls as they are while the tables
    ''' are still bound.
    ''' </summary>
    Sub select_grn(ByVal doc_ref As String)

        Try
            dst_doc = New DataSet
            Dim myCommand As String = "load_purchase_header_grn"
            Dim Cmd As New SqlCommand(myCommand, Connect)
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Parameters.Add("@doc_ref", doc_ref)
            Dim dta_main As New SqlDataAdapter(Cmd)

            dta_main.Fill(dst_doc, "load_purchase_header_grn")
            dst_doc.Tables(1).TableName = "details"
            dst_doc.Tables(2).TableName = "units"
            Dim dr As DataRow
            If dst_doc.Tables("load_purchase_header_grn").Rows.Count > 0 Then
                dr = dst_doc.Tables(0).Rows(0)
                txt_doc_ref.Text = IsNull(dr.Item("doc_ref"), "")
                If IsDate(dr.Item("doc_date")) Then
                    dt_doc_date.Value = dr.Item("doc_date")
                End If
                txt_description.Text = IsNull(dr.Item("doc_description"), "")
                from_doc_ref = IsNull(dr.Item("from_doc_ref"), Nothing)
                from_doc_type = IsNull(dr.Item("from_doc_type"), 0)
                cmb_supplier.SelectedValue = dr.Item("supplier_id")
                ' "p" disables the update button; any other status leaves it enabled.
                state = dr.Item("status")
                btn_update_record.Enabled = True
                If state = "p" Then
                    btn_update_record.Enabled = False
                End If
                txt_supp_ref.Text = IsNull(dr.Item("supp_ref"), "")
                cmb_branch_master.SelectedValue = IsNull(dr.Item("branch_master_id"), "")
                cmb_warehouse.SelectedValue = IsNull(dr.Item("inventory_master_id"), "")
                txt_tot_disc_amt.Text = IsNull(dr.Item("total_discount"), 0)
                txt_tot_line_disc_amt.Text = IsNull(dr.Item("total_line_discount"), 0)
            End If


            dg_grn_details.DataSource = dst_doc
            dg_grn_details.DataMember = "details"
            ' Every column is first hidden and locked, then only the needed columns are shown and
            ' the editable quantity and price columns reopened with a blue-grey background, so
            ' other columns from the procedure stay hidden.
            For Each x As DataGridViewColumn In dg_grn_details.Columns
                x.Visible = False
                x.ReadOnly = True
            Next
            dg_grn_details.Columns("barcode").Visible = True
            dg_grn_details.Columns("qty").Visible = True
            dg_grn_details.Columns("qty").ReadOnly = False
            dg_grn_details.Columns("qty").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)
            dg_grn_details.Columns("factor").Visible = True
            dg_grn_details.Columns("factor").ReadOnly = False
            dg_grn_details.Columns("factor").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)
            dg_grn_details.Columns("net_price").Visible = True
            dg_grn_details.Columns("net_price").ReadOnly = False
            dg_grn_details.Columns("net_price").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)
            dg_grn_details.Columns("net_price").DefaultCellStyle.Format = currency_format
            dg_grn_details.Columns("net_price").HeaderText = "Net Price"

            dg_grn_details.Columns("line_discount").Visible = True
            dg_grn_details.Columns("line_discount").ReadOnly = False
            dg_grn_details.Columns("line_discount").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)
            dg_grn_details.Columns("line_discount").DefaultCellStyle.Format = currency_format
            dg_grn_details.Columns("line_discount").HeaderText = "Line Discount"

            dg_grn_details.Columns("buy_price").Visible = True
            dg_grn_details.Columns("buy_price").ReadOnly = False
            dg_grn_details.Columns("buy_price").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)
            dg_grn_details.Columns("buy_price").DefaultCellStyle.Format = "0.00000"
            dg_grn_details.Columns("buy_price").HeaderText = "Unit Price"

            dg_grn_details.Columns("actual_price").Visible = True
            dg_grn_details.Columns("actual_price").ReadOnly = True
            dg_grn_details.Columns("actual_price").HeaderText = "Last Price"
            dg_grn_details.Columns("actual_price").DefaultCellStyle.Format = "0.00000"

            dg_grn_details.Columns("price_per_unit").Visible = True
            dg_grn_details.Columns("price_per_unit").ReadOnly = True

            dg_grn_details.Columns("price_per_unit").DefaultCellStyle.Format = "0.00000"

            ' Only the item and unit name columns of the selected language are shown, both headed
            ' in English.
            If Selected_Language = "arabic" Then
                dg_grn_details.Columns("item_master_ar_name").Visible = True
                dg_grn_details.Columns("item_master_ar_name").Width = 300
                dg_grn_details.Columns("item_master_ar_name").HeaderText = "Item Name"
                dg_grn_details.Columns("unit_master_ar_name").Visible = True
                dg_grn_details.Columns("unit_master_ar_name").HeaderText = "Unit Name"
            Else
                dg_grn_details.Columns("item_master_en_name").Visible = True
                dg_grn_details.Columns("item_master_en_name").Width = 300
                dg_grn_details.Columns("item_master_en_name").HeaderText = "Item Name"

                dg_grn_details.Columns("unit_master_en_name").Visible = True
                dg_grn_details.Columns("unit_master_en_name").HeaderText = "Unit Name"

            End If
            ' Both unit name columns are tinted, though the double-click unit search reacts only
            ' to unit_master_en_name.
            dg_grn_details.Columns("unit_master_ar_name").DefaultCellStyle.BackColor = Color.LimeGreen
            dg_grn_details.Columns("unit_master_en_name").DefaultCellStyle.BackColor = Color.LimeGreen
            update_header()
            update_grid()
            ' A posted document keeps its lines, date, supplier and post button locked unless
            ' allow_edit_after_post is set, in which case all of them are reopened.
            If state = "p" Then

                If allow_edit_after_post = False Then


                    dg_grn_details.Columns("qty").ReadOnly = True
                    dg_grn_details.Columns("factor").ReadOnly = True
                    dg_grn_details.Columns("net_price").ReadOnly = True
                    dg_grn_details.Columns("net_price").ReadOnly = True
                    dg_grn_details.Columns("buy_price").ReadOnly = True
                    dg_grn_details.Columns("line_discount").ReadOnly = True
                    btn_sub_delete.Enabled = False
                    btn_sub_add.Enabled = False
                    dt_doc_date.Enabled = False
                    btn_post.Enabled = False
                    cmb_supplier.Enabled = False
                Else


                    dg_grn_details.Columns("qty").ReadOnly = False
                    dg_grn_details.Columns("factor").ReadOnly = False
                    dg_grn_details.Columns("net_price").ReadOnly = False
                    dg_grn_details.Columns("net_price").ReadOnly = False
                    dg_grn_details.Columns("buy_price").ReadOnly = False
                    dg_grn_details.Columns("line_discount").ReadOnly = False
                    btn_sub_delete.Enabled = True
                    btn_sub_add.Enabled = True
                    dt_doc_date.Enabled = True
                    btn_post.Enabled = True
                    cmb_supplier.Enabled = True
                End If
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Sub
    ''' <summary>
    ''' Recomputes footer totals from the data rows and per-unit prices from the grid rows. For
    ''' lines with net 120 and 30 and quantities 10 and 5, the boxes show 150 in currency_format and
    ''' 15.
    ''' </summary>
    Sub update_grid()
        Dim sum_net_price As Decimal
        Dim sum_qty As Decimal
        For Each row_details As DataRow In dst_doc.Tables("details").Rows
            sum_net_price = sum_net_price + IsNull(row_details.Item("net_price"), 0)
            sum_qty = sum_qty + IsNull(row_details.Item("qty"), 0)
        Next
        For Each r As DataGridViewRow In dg_grn_details.Rows
            update_price_row(r)
        Next
        txt_total_buy_price.Text = Format(sum_net_price, currency_format)
        txt_total_qty.Text = sum_qty
    End Sub
    ''' <summary>
    ''' Joins the parameter values loaded by load_inventory_pramaters with commas. It returns ""
    ''' when no table was loaded, and Nothing when the table has no rows.
    ''' </summary>
    Function get_specification_array() As String
        Dim strArray As String
        If dst_specific_array.Tables.Count > 0 Then
            For Each dr As DataRow In dst_specific_array.Tables(0).Rows
                If IsNothing(strArray) Then
                    strArray = dr.Item("value")

                Else
                    strArray = strArray & "," & dr.Item("value")
                End If

            Next
            Return strArray
        Else
            Return ""
        End If


    End Function
    ''' <summary>
    ''' Returns one more than the largest tran_id among the current lines, or 1 when there are none;
    ''' ids 2 and 5 give 6.
    ''' </summary>
    Public Function get_new_tran_id() As Integer
        Dim sub_max_rank As Integer

        For Each dr As DataRow In dst_doc.Tables("details").Rows
            If dr.Item("tran_id") > sub_max_rank Then
                sub_max_rank = dr.Item("tran_id")
            End If
        Next

        Return sub_max_rank + 1
    End Function
    ''' <summary>
    ''' Appends a line to "details" with branch and warehouse taken from the combos and the average
    ''' cost stored as actual_price, shown as Last Price. price_per_unit starts at 0 until
    ''' update_grid recomputes it. AcceptChanges marks the row unchanged; the save chooses insert or
    ''' update from the status text, not from the row state.
    ''' </summary>
    Sub Add_Item(ByVal item_master_en_name As String, item_master_ar_name As String, ByVal unit_master_en_name As String, ByVal unit_master_ar_name As String, ByVal barcode As String, ByVal qty As Decimal, ByVal tran_id As Integer, ByVal item_master_id As Integer, ByVal barcode_master_id As Integer, ByVal unit_master_id As Integer, ByVal buy_price As Decimal, ByVal factor As Decimal, ByVal from_tran_id As Integer, ByVal status As String, ByVal unit_name As String, ByVal avg_cost As Decimal)
        Dim dr As DataRow


        dr = dst_doc.Tables("details").Rows.Add

        dr.Item("item_master_en_name") = item_master_en_name
        dr.Item("item_master_ar_name") = item_master_ar_name
        dr.Item("unit_master_en_name") = unit_master_en_name
        dr.Item("unit_master_ar_name") = unit_master_ar_name
        dr.Item("barcode") = barcode
        dr.Item("qty") = qty
        dr.Item("tran_id") = tran_id
        dr.Item("item_master_id") = item_master_id
        dr.Item("barcode_master_id") = barcode_master_id
        dr.Item("unit_master_id") = unit_master_id
        dr.Item("buy_price") = buy_price
        dr.Item("factor") = factor
        dr.Item("status") = status
        dr.Item("from_tran_id") = from_tran_id

        dr.Item("branch_master_id") = cmb_branch_master.SelectedValue
        dr.Item("inventory_master_id") = cmb_warehouse.SelectedValue
        dr.Item("unit_name") = unit_name
        dr.Item("actual_price") = avg_cost
        dr.Item("price_per_unit") = 0

        dst_doc.AcceptChanges()
    End Sub
    ''' <summary>
    ''' Needs a selected warehouse with an id above 0. The picker receives the branch, the warehouse
    ''' and a copy of the warehouse table. The new line takes names, barcode, ids, quantity, factor
    ''' and average cost from the picker's chosen row and controls, with buy price 0 and status
    ''' "new".
    ''' </summary>
    Private Sub btn_sub_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_sub_add.Click
        If cmb_warehouse.SelectedValue <= 0 Then
            MsgBox("Please select warehouse first!", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Exit Sub
        End If


        Dim frm As New frm_select_item_modifier
        frm.branch_master_id = cmb_branch_master.SelectedValue
        frm.inventory_master_id = cmb_warehouse.SelectedValue

        frm.dst_inventory = New DataSet
        frm.dst_inventory.Tables.Add(cmb_warehouse.DataSource.copy)

        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then

            If Not IsNothing(frm.selected_record) Then

                Dim new_tran_id As Integer = get_new_tran_id()
                Dim avg_cost As Decimal = IsNull(frm.selected_record.Cells("avg_cost").Value, 0)
                ' The quantity and factor text boxes are converted to Decimal at this call, so
                ' text that does not convert throws here.
                Add_Item(frm.selected_record.Cells("item_master_en_name").Value, IsNull(frm.selected_record.Cells("item_master_ar_name").Value, ""), frm.cmb_unit_master.SelectedItem.row("unit_master_en_name"), frm.cmb_unit_master.SelectedItem.row("unit_master_ar_name"), IsNull(frm.selected_record.Cells("barcode").Value, ""), frm.txt_qty.Text, new_tran_id, IsNull(frm.selected_record.Cells("item_master_id").Value, ""), IsNull(frm.selected_record.Cells("barcode_master_id").Value, 0), frm.cmb_unit_master.SelectedValue, 0, frm.txt_factor.Text, 0, "new", frm.selected_record.Cells("unit_master_en_name").Value, avg_cost)
                dst_doc.AcceptChanges()
                dg_grn_details.Refresh()
                ' Scrolls to the new last row's qty cell and opens editing on the current cell,
                ' then refreshes totals and the branch and warehouse lock.
                dg_grn_details.FirstDisplayedCell = dg_grn_details.Rows(dg_grn_details.Rows.Count - 1).Cells("qty")
                dg_grn_details.BeginEdit(False)
                update_grid()
                update_header()
                dg_grn_details.Focus()
            End If
        End If


    End Sub

    Private Sub btn_sub_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_sub_delete.Click
        If Not IsNothing(dg_grn_details.CurrentRow) Then


            If MsgBox("Are you sure you want to remove selected item from Current GRN ?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = Windows.Forms.DialogResult.Yes Then

                ' The bound row's DataRow is deleted (Mono's grid, told to remove the row, drops
                ' only its own); the current cell is let go first, so the edit Add opened is not
                ' written into the next line. AcceptChanges drops it. On save, its tran_id is then
                ' left out of the list sent to delete_purchase_details.
                Dim removed_row = dg_grn_details.CurrentRow.DataBoundItem
                dg_grn_details.CurrentCell = Nothing
                removed_row.Delete()
                dst_doc.AcceptChanges()
                dg_grn_details.Refresh()
                update_grid()
                update_header()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Saves after confirmation. Without a supplier it exits returning False, the Boolean default.
    ''' Otherwise it returns True whether or not the user confirmed, and the post and transfer
    ''' handlers go on from that result.
    ''' </summary>
    Function save() As Boolean
        If cmb_supplier.SelectedValue = 0 Then
            MsgBox("Please ,select supplier !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            cmb_supplier.Focus()
            Exit Function
        End If
        If MsgBox("Are you sure you want to save ?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = Windows.Forms.DialogResult.Yes Then
            update_grid()
            update_grn()
            select_grn(txt_doc_ref.Text)
        End If
        Return True

    End Function
    Private Sub btn_update_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_update_record.Click
        save()

    End Sub


    ''' <summary>
    ''' Asks for confirmation only when lines exist, and any answer other than No clears the form.
    ''' </summary>
    Private Sub btn_clear_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_clear_record.Click

        If Not IsNothing(dst_doc) Then

            If dst_doc.Tables("details").Rows.Count > 0 Then
                If MsgBox("Are you sure you want to generate new document ?", MsgBoxStyle.YesNo, MessageBoxIcon.None) <> Windows.Forms.DialogResult.No Then
                    clear_document()
                End If
            Else
                clear_document()
            End If
        Else
            clear_document()

        End If
    End Sub
    ''' <summary>
    ''' Sets price_per_unit to net_price / (qty × factor) and marks it red when it is more than 10%
    ''' above actual_price. For example, net 120, qty 10 and factor 12 give 1. With actual_price 0.9
    ''' the rise is 11.1%, so the cell turns red; with 0.95 it is 5.3% and white. A zero or empty
    ''' net_price leaves the row untouched.
    ''' </summary>
    Sub update_price_row(ByVal dr As DataGridViewRow)
        If IsNull(dr.Cells("net_price").Value, 0) = 0 Then
            Exit Sub
        End If


        ' A qty × factor that is not positive sets 0 and stops, so there is never a division by
        ' zero.
        If IsNull(dr.Cells("qty").Value, 0) * IsNull(dr.Cells("factor").Value, 0) > 0 Then
            If IsNull(dr.Cells("qty").Value * dr.Cells("factor").Value, 0) > 0 Then
                dr.Cells("price_per_unit").Value = IsNull(dr.Cells("net_price").Value, 0) / (dr.Cells("qty").Value * dr.Cells("factor").Value)
            Else
                dr.Cells("price_per_unit").Value = 0
            End If
        Else
            dr.Cells("price_per_unit").Value = 0
            Exit Sub
        End If


        ' A negative net_price replaces the value just computed with 0 and stops before the colour
        ' check.
        If IsNull(dr.Cells("net_price").Value, 0) > 0 Then
            If IsNull(dr.Cells("qty").Value * dr.Cells("factor").Value, 0) > 0 Then
                dr.Cells("price_per_unit").Value = IsNull(dr.Cells("net_price").Value, 0) / (dr.Cells("qty").Value * dr.Cells("factor").Value)
            Else
                dr.Cells("price_per_unit").Value = 0
            End If
        Else
            dr.Cells("price_per_unit").Value = 0
            Exit Sub
        End If

        ' Only a positive per-unit price with a positive actual_price is compared; otherwise the
        ' cell colour stays as it was.
        If IsNull(dr.Cells("price_per_unit").Value, 0) > 0 And IsNull(dr.Cells("actual_price").Value, 0) > 0 Then

            Dim diff_price As Decimal = IsNull(dr.Cells("price_per_unit").Value, 0) - IsNull(dr.Cells("actual_price").Value, "")
            If IsNull(dr.Cells("actual_price").Value, 0) > 0 Then

                If (diff_price / dr.Cells("actual_price").Value) * 100 > 10 Then
                    dr.Cells("price_per_unit").Style.BackColor = Color.Red
                Else
                    dr.Cells("price_per_unit").Style.BackColor = Color.White
                End If
            Else
                dr.Cells("price_per_unit").Style.BackColor = Color.Red
            End If
        End If

    End Sub

    ''' <summary>
    ''' Keeps net and unit price consistent after an edit. Editing net_price or qty sets buy_price =
    ''' net_price / qty, without the factor. Editing buy_price sets net_price = buy_price × qty −
    ''' line_discount, for example 2.5 × 4 − 1 = 9. Any other column only refreshes totals, and an
    ''' error refreshes them before the message.
    ''' </summary>
    Private Sub dg_lpo_details_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg_grn_details.CellEndEdit
        Try
            Select Case dg_grn_details.Columns(e.ColumnIndex).Name
                Case "net_price"

                    ' The division runs only when qty is above zero; otherwise buy_price keeps its
                    ' value.
                    If IsNull(dg_grn_details.Rows(e.RowIndex).Cells("qty").Value, "") > 0 Then
                        dg_grn_details.Rows(e.RowIndex).Cells("buy_price").Value = IsNull(dg_grn_details.Rows(e.RowIndex).Cells("net_price").Value, 0) / dg_grn_details.Rows(e.RowIndex).Cells("qty").Value

                    End If
                Case "buy_price"

                    dg_grn_details.Rows(e.RowIndex).Cells("net_price").Value = (dg_grn_details.Rows(e.RowIndex).Cells("buy_price").Value * dg_grn_details.Rows(e.RowIndex).Cells("qty").Value) - IsNull(dg_grn_details.Rows(e.RowIndex).Cells("line_discount").Value, 0)


                Case "qty"
                    If IsNull(dg_grn_details.Rows(e.RowIndex).Cells("qty").Value, "") > 0 Then

                        dg_grn_details.Rows(e.RowIndex).Cells("buy_price").Value = IsNull(dg_grn_details.Rows(e.RowIndex).Cells("net_price").Value, 0) / dg_grn_details.Rows(e.RowIndex).Cells("qty").Value

                    End If
            End Select



            update_grid()
        Catch ex As Exception
            update_grid()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub


    ''' <summary>
    ''' Builds the print data on its own connection from conn.Get_Connection: one row per line of
    ''' type-5 documents, joined with item, supplier, branch, company, units, warehouse and
    ''' employee. Because all joins are inner joins, a line whose related row is missing does not
    ''' print.
    ''' </summary>
    Private Sub btn_find_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_print.Click
        Try

            Dim cn As SqlConnection = conn.Get_Connection
            Dim str_sel As String = "SELECT        dbo.purchase_header.doc_id, dbo.purchase_header.doc_ref, dbo.purchase_header.doc_date, dbo.pu_supplier_master.supplier_name_en, dbo.purchase_header.net_buy_price,  " &
                                    "                        dbo.purchase_header.total_buy_price, dbo.purchase_header.total_line_discount, dbo.purchase_header.total_discount, dbo.purchase_details.tran_id, dbo.purchase_details.qty, dbo.purchase_details.buy_price, " &
                                    "                          dbo.purchase_details.net_price, dbo.purchase_details.factor, dbo.inv_item_master.item_master_en_name, dbo.sys_company_master.company_master_en_name, " &
                                    "                          dbo.sys_branch_master.branch_master_en_name, dbo.purchase_header.doc_description, dbo.purchase_details.item_master_id, dbo.purchase_details.barcode_master_id, dbo.purchase_details.barcode, " &
                                    "                          dbo.purchase_details.unit_master_id, dbo.inv_unit_master.unit_master_en_name, dbo.inventory_master.inventory_master_name, dbo.purchase_header.inventory_master_id, dbo.purchase_header.status,  " &
                                    "                            inv_unit_master_1.unit_master_en_name AS basic_unit, dbo.hr_employee_master.emp_name, dbo.purchase_header.supp_ref, dbo.purchase_header.supplier_id " &
                                    "FROM            dbo.inv_item_master INNER JOIN " &
                                    "                        dbo.purchase_details ON dbo.inv_item_master.item_master_id = dbo.purchase_details.item_master_id INNER JOIN " &
                                    "                         dbo.purchase_header ON dbo.purchase_details.doc_id = dbo.purchase_header.doc_id AND dbo.purchase_details.doc_ref = dbo.purchase_header.doc_ref INNER JOIN " &
                                    "                         dbo.pu_supplier_master ON dbo.purchase_header.supplier_id = dbo.pu_supplier_master.supplier_id INNER JOIN " &
                                    "                         dbo.sys_branch_master ON dbo.purchase_header.branch_master_id = dbo.sys_branch_master.branch_master_id INNER JOIN " &
                                    "                         dbo.sys_company_master ON dbo.sys_branch_master.company_master_id = dbo.sys_company_master.company_master_id INNER JOIN " &
                                    "                         dbo.inv_unit_master ON dbo.purchase_details.unit_master_id = dbo.inv_unit_master.unit_master_id INNER JOIN " &
                                    "                         dbo.inventory_master ON dbo.purchase_header.branch_master_id = dbo.inventory_master.branch_master_id AND  " &
                                    "                          dbo.purchase_header.inventory_master_id = dbo.inventory_master.inventory_master_id INNER JOIN " &
                                    "                         dbo.inv_unit_master AS inv_unit_master_1 ON dbo.inv_item_master.unit_master_id = inv_unit_master_1.unit_master_id INNER JOIN " &
                                    "                         dbo.hr_employee_master ON dbo.purchase_header.emp_id = dbo.hr_employee_master.emp_id " &
                                    " where (purchase_header.document_type_id = 5 ) "
            str_sel = str_sel & " and (purchase_header.doc_ref = isnull(@doc_ref,purchase_header.doc_ref))"

            Dim cmmnd As SqlCommand = New SqlCommand(str_sel, cn)
            cmmnd.CommandType = CommandType.Text
            ' With no document loaded, "0" is sent. The isnull fallback applies only to a NULL
            ' parameter, so the filter compares against "0".
            If txt_doc_ref.Text = "" Then
                cmmnd.Parameters.Add("@doc_ref", "0")
            Else
                cmmnd.Parameters.Add("@doc_ref", txt_doc_ref.Text)
            End If

            Dim ds_sal_ret As New DataSet
            Dim da As New SqlDataAdapter(cmmnd)
            Dim rpt_ As New rpt_purchase_grn_report
            ' Fills the table goods_receipt_note_report, hands the set to the Crystal report and
            ' shows it in a viewer form opened without blocking this one.
            da.Fill(ds_sal_ret, "goods_receipt_note_report")
            Dim frm_rpt As New frm_rpt_view
            rpt_.SetDataSource(ds_sal_ret)
            frm_rpt.CrystalReportViewer1.ReportSource = rpt_
            frm_rpt.Show()

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)

        End Try
    End Sub
    ''' <summary>
    ''' Fills the supplier list, showing Arabic or English names by Selected_Language and using
    ''' supplier_id as the value.
    ''' </summary>
    Sub load_supplier_master()
        Try

            Dim myCommand As String = "load_pu_supplier_master"
            Dim Cmd As New SqlCommand(myCommand, Connect)
            Cmd.CommandType = CommandType.StoredProcedure
            Dim dta_main As New SqlDataAdapter(Cmd)
            Dim ds_main As New DataSet
            Dim dt_main As DataTable
            dta_main.Fill(ds_main, "load_pu_supplier_master")

            cmb_supplier.DataSource = ds_main.Tables("load_pu_supplier_master")
            If Selected_Language = "arabic" Then
                cmb_supplier.DisplayMember = "supplier_name_ar"
            Else
                cmb_supplier.DisplayMember = "supplier_name_en"

            End If

            cmb_supplier.ValueMember = "supplier_id"

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)

        End Try
    End Sub

    ''' <summary>
    ''' Opens the supplier master dialog, then reloads the supplier list and restores the earlier
    ''' selection; a non-numeric selection is restored as 0.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim selected_supplier As Integer

        If IsNumeric(cmb_supplier.SelectedValue) Then
            selected_supplier = cmb_supplier.SelectedValue
        End If
        Dim s As New frm_pu_supplier_master
        s.ShowDialog()

        load_supplier_master()
        cmb_supplier.SelectedValue = selected_supplier
    End Sub

    ''' <summary>
    ''' Searches suppliers in a pop_find dialog and, on OK, reloads the list so a newly added
    ''' supplier is present before selecting the chosen id.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim frm_sh = New pop_find
        frm_sh.Find("select supplier_id,supplier_name_en,supplier_name_ar", "pu_supplier_master", "", "", 0, New String() {"supplier_id:ID", "supplier_name_en:supplier Name", "supplier_name_ar:Other Name"})

        If frm_sh.ShowDialog = Windows.Forms.DialogResult.OK Then
            load_supplier_master()
            cmb_supplier.SelectedValue = frm_sh.DataGridRow.Cells("supplier_id").Value
        End If
    End Sub

    ''' <summary>
    ''' Reloads warehouses only once SelectedValue is a number, skipping the values raised while the
    ''' list is being bound.
    ''' </summary>
    Private Sub cmb_branch_master_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_branch_master.SelectedValueChanged
        If IsNumeric(cmb_branch_master.SelectedValue) Then
            load_warehouse()
        End If
    End Sub

    ''' <summary>
    ''' Opens the purchase document finder for type 5. Its posted-document option is shown only to
    ''' users allowed to edit after posting. On OK the form is cleared and the chosen reference
    ''' loaded.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_find_record.Click


        Dim frm As New frm_find_purchase_doc
        frm.document_type_id = 5
        frm.rd_post_doc.Visible = allow_edit_after_post

        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            clear_document()
            select_grn(frm.selected_record.Cells("doc_ref").Value)

        End If
    End Sub

    ''' <summary>
    ''' Looks up the conversion factor for the line's item and unit; a missing row or a NULL factor
    ''' gives 1. EndEdit and AcceptChanges then push the grid value into dst_doc and mark it
    ''' unchanged.
    ''' </summary>
    Sub load_unit_item_factor(ByVal dr As DataGridViewRow)
        Try

            Dim myCommand As String = "load_unit_item_factor"
            Dim Cmd As New SqlCommand(myCommand, Connect)
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Parameters.Add("@item_master_id", dr.Cells("item_master_id").Value)
            Cmd.Parameters.Add("@unit_master_id", dr.Cells("unit_master_id").Value)
            Dim dta_main As New SqlDataAdapter(Cmd)
            Dim ds_main As New DataSet
            Dim dt_main As DataTable
            dta_main.Fill(ds_main, "load_unit_item_factor")
            If Not IsNothing(ds_main.Tables) Then
                If ds_main.Tables(0).Rows.Count > 0 Then
                    dr.Cells("factor").Value = IsNull(ds_main.Tables(0).Rows(0).Item("factor"), 1)
                Else
                    dr.Cells("factor").Value = 1

                End If

            Else
                dr.Cells("factor").Value = 1

            End If
            dg_grn_details.EndEdit()
            dst_doc.AcceptChanges()

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)

        End Try
    End Sub

    ''' <summary>
    ''' A posted document ignores the double-click unless editing after posting is allowed. Only the
    ''' unit_master_en_name column opens the unit search, and header clicks (row -1) are ignored. A
    ''' chosen unit sets the line's unit id and English name, then its factor, and totals are
    ''' redone.
    ''' </summary>
    Private Sub dg_grn_details_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg_grn_details.CellDoubleClick
        If state = "p" And allow_edit_after_post = False Then

            Exit Sub
        End If
        If e.ColumnIndex = dg_grn_details.Columns("unit_master_en_name").Index Then
            If e.RowIndex >= 0 Then


                Dim frm_sh = New pop_find

                frm_sh.Find("select unit_master_id, unit_master_en_name", "inv_unit_master", "", "", 0, New String() {"unit_master_en_name:Unit Name", "unit_master_id:ID"})
                Dim dr As DataGridViewRow
                dr = dg_grn_details.Rows(e.RowIndex)
                If frm_sh.ShowDialog = Windows.Forms.DialogResult.OK Then

                    dr.Cells("unit_master_id").Value = frm_sh.DataGridRow.Cells("unit_master_id").Value
                    dr.Cells("unit_master_en_name").Value = frm_sh.DataGridRow.Cells("unit_master_en_name").Value
                    load_unit_item_factor(dr)
                    dg_grn_details.EndEdit()
                    dst_doc.AcceptChanges()
                    update_grid()
                End If
            End If

        End If


    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_post.Click
        If MsgBox("Are you sure you want to post to account ?", MsgBoxStyle.YesNo, MessageBoxIcon.None) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If
        state = "p"
        If save() Then
            btn_post.Enabled = False
            btn_update_record.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Fills the lists in the order clear_document depends on, skips everything in the designer,
    ''' and reads each privilege from the first row returned by get_emp_privilage. clear_document
    ''' runs before allow_edit_after_post is read; it does not need that flag because it sets state
    ''' to "o".
    ''' </summary>
    Sub load_data()
        If Me.DesignMode Then
            Exit Sub
        End If
        load_branch_master()


        load_supplier_master()
        load_inventory_pramaters()
        clear_document()

        btn_post.Enabled = get_emp_privilage(Privilage_parameters.Allow_Post_To_Account, Nothing)(0)!sys_privilage_value
        allow_edit_before_post = IsNull(CBool(get_emp_privilage(Privilage_parameters.Allow_Edit_GRN_Before_Post, Nothing)(0)!sys_privilage_value), False)
        btn_transfere.Enabled = IsNull(get_emp_privilage(Privilage_parameters.Allow_Transfere_GRN, Nothing)(0)!sys_privilage_value, 0)
        allow_edit_after_post = IsNull(get_emp_privilage(Privilage_parameters.Allow_Edit_GRN_After_Post, Nothing)(0)!sys_privilage_value, False)

    End Sub

    Private Sub frm_pu_grn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        load_data()
    End Sub

    ''' <summary>
    ''' Saves first and stops only when save returns False (no supplier). After a target branch and
    ''' warehouse are chosen, it opens frm_inv_transfer from the session branch and copies every
    ''' line with a fresh tran_id from that form and the item's average cost at the target.
    ''' </summary>
    Private Sub btn_transfere_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_transfere.Click
        If save() = False Then
            Exit Sub
        End If

        Dim frm_sel_branch As New frm_select_branch
        If frm_sel_branch.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim frm_trans As New frm_inv_transfer
            frm_trans.Show()
            frm_trans.cmb_branch_master.SelectedValue = branch_master_id
            frm_trans.cmb_to_branch.SelectedValue = frm_sel_branch.cmb_branch_master.SelectedValue
            frm_trans.cmb_to_warehouse.SelectedValue = frm_sel_branch.cmb_warehouse.SelectedValue
            For Each row_details As DataRow In dst_doc.Tables("details").Rows
                Dim tran_id As Integer = frm_trans.get_new_tran_id()
                Dim avg_cost As Decimal = frm_trans.get_item_avg_cost(row_details.Item("item_master_id"), frm_sel_branch.cmb_branch_master.SelectedValue, frm_sel_branch.cmb_warehouse.SelectedValue)
                frm_trans.Add_Item(row_details.Item("item_master_en_name"), row_details.Item("item_master_ar_name"), row_details.Item("unit_master_en_name"), row_details.Item("unit_master_ar_name"), row_details.Item("barcode"), row_details.Item("qty"), tran_id, row_details.Item("item_master_id"), row_details.Item("barcode_master_id"), row_details.Item("unit_master_id"), 0, row_details.Item("factor"), row_details.Item("from_tran_id"), "new", avg_cost, "")

            Next

        End If
    End Sub

    Private Sub dg_grn_details_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg_grn_details.CellContentClick

    End Sub
End Class
