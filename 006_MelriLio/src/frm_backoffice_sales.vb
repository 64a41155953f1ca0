' A Windows Forms editor for goods receipt notes. It loads one document header and its detail
' lines into dst_doc, binds the lines to dg_grn_details, lets the user add, remove and reprice
' lines, and writes the whole document back inside one SQL transaction. Data enters through
' select_invoice, is recalculated by the CellEndEdit handler, update_grid and update_price_row,
' and leaves through update_grn. update_grn hands the same command and transaction (myTrans) to
' delete_purchase_details and update_purchase_details. The state field ("o" or "p") is sent with
' the header and, together with the privileges read in load_data, decides which columns and
' buttons stay editable. load_data must run first, so the branch, warehouse and supplier lists are
' bound before clear_document resets the selections.
Imports System.Data.SqlClient

''' <summary>
''' Every method works on the form-level fields below, so a document's data lives in dst_doc between
''' a load and the next save or clear.
''' </summary>
Public Class frm_backoffice_sales
    ''' <summary>
    ''' Holds the header table at index 0 plus the "details" and "units" tables renamed by
    ''' select_invoice; select_invoice and clear_document replace it with a new DataSet.
    ''' </summary>
    Dim dst_doc As DataSet
    Dim from_doc_ref As String
    Dim from_doc_type As Integer
    ''' <summary>
    ''' Filled by load_inventory_pramaters; get_specification_array joins its "value" column for the
    ''' item picker.
    ''' </summary>
    Dim dst_specific_array As DataSet
    ''' <summary>
    ''' Shared with update_purchase_details and delete_purchase_details, which roll it back
    ''' themselves when their own command fails.
    ''' </summary>
    Dim myTrans As SqlTransaction
    Dim state As String = "o"
    Dim allow_edit_before_post As Boolean
    Dim allow_edit_after_post As Boolean


    ''' <summary>
    ''' Reads the values stored under parameter id 34 for the login branch into dst_specific_array;
    ''' get_specification_array later turns them into a comma list.
    ''' </summary>
    Public Sub load_inventory_pramaters()
        Try


            dst_specific_array = New DataSet
            Dim str As String = "select value  from sys_parameter_value where sys_parameter_id = 34 and branch_master_id=@branch_master_id"
            Dim cmd As New SqlCommand(str, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@branch_master_id", branch_master_id)

            Dim da As New SqlDataAdapter(cmd)
            Dim dst As New DataSet
            ' The adapter opens and closes the shared connection itself if it is not already open,
            ' so no explicit Open is needed here.
            da.Fill(dst_specific_array, "sys_parameter_value")
            cmd.Dispose()

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the branch combo to the company's branches; assigning DataSource raises
    ''' SelectedValueChanged, which loads the warehouse list.
    ''' </summary>
    Public Sub load_branch_master()

        Try
            Dim str As String = "load_sys_branch_master"
            Dim cmd As New SqlCommand(str, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@company_master_id", company_master_id)

            Dim da As New SqlDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds, "load_sys_branch_master")
            cmb_branch_master.DataSource = ds.Tables("load_sys_branch_master")

            ' Only the display column depends on the language; the value stays branch_master_id,
            ' so saved ids do not change with the UI language.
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
    ''' Loads the warehouses of the branch currently selected in the combo. The query adds
    ''' zero-valued on_hand and avg_cost columns, so the table copied into the item picker in
    ''' btn_sub_add_Click already has those columns.
    ''' </summary>
    Public Sub load_warehouse()

        Try
            Dim str As String = "select *,0.000 as on_hand ,0.000 as avg_cost from inventory_master where branch_master_id=@branch_master_id and company_master_id=@company_master_id"

            Dim cmd As New SqlCommand(str, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)

            Dim da As New SqlDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds, "inventory_master")
            cmb_warehouse.DataSource = ds.Tables("inventory_master")

            cmb_warehouse.DisplayMember = "inventory_master_name"
            cmb_warehouse.ValueMember = "inventory_master_id"

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try


    End Sub

    'update invoice
    Public Sub update_grn()
        ' Set from whether the form had a reference before saving; after the save it only decides
        ' which success message is shown.
        Dim new_doc_ref As Boolean = True
        If txt_doc_ref.Text = "" Then
            new_doc_ref = True
        Else
            new_doc_ref = False
        End If
        ' Clears every pooled connection in the process, not just the ones this form opened.
        SqlConnection.ClearAllPools()
        Dim cmd As SqlClient.SqlCommand = Connect.CreateCommand
        cmd.CommandType = CommandType.StoredProcedure


        ' All statements below run on the shared Connect connection under this one transaction, so
        ' the header, the detail lines and the stock updates are committed together.
        myTrans = Connect.BeginTransaction
        cmd.Connection = Connect
        cmd.Transaction = myTrans

        Try
            Dim doc_id As Integer = 0
            Dim doc_ref As String = Nothing
            doc_ref = txt_doc_ref.Text

            ' A document that has never been loaded has an empty header table; a row is added from
            ' the combos so dst_doc has a header. Otherwise the existing doc_id and doc_ref are
            ' reused, so the procedure updates rather than creates.
            If dst_doc.Tables(0).Rows.Count = 0 Then
                Dim drr As DataRow = dst_doc.Tables(0).Rows.Add
                drr("branch_master_id") = cmb_branch_master.SelectedValue
                drr("inventory_master_id") = cmb_warehouse.SelectedValue
                drr("supplier_id") = cmb_supplier.SelectedValue
                dst_doc.AcceptChanges()

            Else
                doc_id = IsNull(dst_doc.Tables(0).Rows(0).Item("doc_id"), 0)
                doc_ref = IsNull(dst_doc.Tables(0).Rows(0).Item("doc_ref"), "")
            End If
            'update order header
            cmd.CommandText = "update_grn"

            ' doc_ref and doc_id are InputOutput: the existing values go in, and the procedure
            ' returns the values it used. A new document goes in with 0 and the text box contents,
            ' and comes back with its assigned reference.
            Dim doc_ref_p As New SqlClient.SqlParameter("@doc_ref", SqlDbType.VarChar, 50)
            doc_ref_p.Direction = ParameterDirection.InputOutput
            cmd.Parameters.Add(doc_ref_p)
            cmd.Parameters("@doc_ref").Value = doc_ref

            cmd.Parameters.Add("@document_type_id", 12)

            Dim doc_id_p As New SqlClient.SqlParameter("@doc_id", SqlDbType.Int)
            doc_id_p.Direction = ParameterDirection.InputOutput
            cmd.Parameters.Add(doc_id_p)
            cmd.Parameters("@doc_id").Value = doc_id

            ' The date is sent as text formatted with date_frmt, not as a DateTime parameter.
            cmd.Parameters.Add("@doc_date", Format(dt_doc_date.Value, date_frmt))
            cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
            cmd.Parameters.Add("@from_doc_ref", from_doc_ref)
            cmd.Parameters.Add("@doc_description", txt_description.Text)
            cmd.Parameters.Add("@emp_id", login_emp_id)
            cmd.Parameters.Add("@status", state)
            cmd.Parameters.Add("@supplier_id", cmb_supplier.SelectedValue)

            cmd.Parameters.Add("@inventory_master_id", cmb_warehouse.SelectedValue)
            cmd.Parameters.Add("@supp_ref", txt_supp_ref.Text)
            cmd.Parameters.Add("@total_discount", txt_tot_disc_amt.Text)

            cmd.ExecuteNonQuery()
            doc_ref = IsNull(cmd.Parameters("@doc_ref").Value, "")
            doc_id = IsNull(cmd.Parameters("@doc_id").Value, "")

            ' An empty reference after the header call means no reference was produced for this
            ' branch, so no detail lines are written.
            If doc_ref = "" Then
                MsgBox("Please,configure branch document referance", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                Exit Sub
            End If

            'delete details
            delete_purchase_details(cmd, doc_ref)
            For Each dr As DataRow In dst_doc.Tables("details").Rows
                update_purchase_details(cmd, dr, doc_id, doc_ref)
            Next

            ' The command object is reused for a plain SQL statement, so the stored-procedure
            ' parameters and command type are reset first.
            cmd.Parameters.Clear()
            'update purchase header set total_buy_price
            cmd.CommandType = CommandType.Text
            ' Header totals are taken from the saved detail rows, not from the grid. With detail
            ' net prices 100 and 50, a total_discount of 10 and line discounts 3 and 2:
            ' total_buy_price = 150, net_buy_price = 160 and total_line_discount = 5.
            cmd.CommandText = "update purchase_header set   " & _
                                            "net_buy_price=((select sum(isnull(net_price,0)) from purchase_details where doc_ref =@doc_ref) + isnull(purchase_header.total_discount,0) )," &
                                            "total_buy_price=" & _
                                            "(select sum(isnull(net_price,0)) from purchase_details where doc_ref =@doc_ref) ," &
                                            "  total_line_discount=(select sum(isnull(line_discount,0)) from purchase_details where doc_ref =@doc_ref)  " & _
                  "  where doc_ref =@doc_ref"

            cmd.Parameters.Add("@doc_ref", doc_ref)
            cmd.ExecuteNonQuery()

            ' For each line, update_inv_item_master_cost runs before
            ' update_current_inv_item_stock, with the same item, warehouse, branch and document
            ' date. Both use the branch and warehouse stored on the line by Add_Item.
            For Each dr As DataRow In dst_doc.Tables("details").Rows
                '2-update_current_inv_item_stock 
                cmd.Parameters.Clear()
                cmd.CommandText = "update_inv_item_master_cost"
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Add("@item_master_id", dr("item_master_id"))
                cmd.Parameters.Add("@inventory_master_id", dr("inventory_master_id"))
                cmd.Parameters.Add("@branch_master_id", dr("branch_master_id"))
                cmd.Parameters.Add("@doc_date", Format(dt_doc_date.Value, date_frmt))
                cmd.ExecuteNonQuery()

                cmd.Parameters.Clear()
                cmd.CommandText = "update_current_inv_item_stock"
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Add("@item_master_id", dr("item_master_id"))
                cmd.Parameters.Add("@inventory_master_id", dr("inventory_master_id"))
                cmd.Parameters.Add("@branch_master_id", dr("branch_master_id"))
                cmd.Parameters.Add("@doc_date", Format(dt_doc_date.Value, date_frmt))
                cmd.ExecuteNonQuery()
            Next


            cmd.ExecuteNonQuery()


            myTrans.Commit()

            ' The document is reloaded from the database after commit, so tran_ids, statuses and
            ' totals in the grid are the values that were saved.
            txt_doc_ref.Text = doc_ref
            select_invoice(txt_doc_ref.Text)

            If new_doc_ref Then
                MsgBox("Successfully Create New Goods Reeceipt Note", MsgBoxStyle.OkOnly, MessageBoxIcon.None)

            Else
                MsgBox("Successfully Update Current Goods Reeceipt Note", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            End If
        Catch ex As Exception
            ' Any failure after BeginTransaction ends here. The transaction is disposed without an
            ' explicit Rollback in this block, and the error text is shown to the user.
            Try
                myTrans.Dispose()
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)

            Catch sqlexc As SqlException
                If myTrans.Connection IsNot Nothing Then
                    Console.WriteLine("An exception of type " + sqlexc.GetType().ToString() + _
                                      " was encountered while attempting to roll back the transaction.")
                End If
            End Try

            Console.WriteLine("An exception of type " + ex.GetType().ToString() + _
                              "was encountered while inserting the data.")
            Console.WriteLine("Neither record was written to database.")
        Finally
            ' Runs on success, on failure and on the early exit for a missing reference.
            myTrans.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Writes one grid line through the caller's command, so it runs inside update_grn's
    ''' transaction. The command type is still StoredProcedure from the header call. A line whose
    ''' status is "new" is sent with tran_id 0, and any other line keeps its own tran_id.
    ''' </summary>
    Public Sub update_purchase_details(ByVal cmd As SqlClient.SqlCommand, ByVal dr As DataRow, ByVal doc_id As Integer, ByVal doc_ref As String)
        Try
            ' The command carries the previous call's parameters, so they are cleared before this
            ' procedure's set is added.
            cmd.Parameters.Clear()
            cmd.CommandText = "update_grn_details"
            If dr("status") = "new" Then
                cmd.Parameters.Add("@tran_id", 0)
            Else
                cmd.Parameters.Add("@tran_id", dr("tran_id"))
            End If
            cmd.Parameters.Add("@doc_id", doc_id)
            cmd.Parameters.Add("@document_type_id", 12)
            cmd.Parameters.Add("@doc_ref", doc_ref)
            cmd.Parameters.Add("@item_master_id", dr("item_master_id"))
            cmd.Parameters.Add("@barcode_master_id", dr("barcode_master_id"))
            cmd.Parameters.Add("@barcode", dr("barcode"))
            cmd.Parameters.Add("@unit_master_id", dr("unit_master_id"))
            cmd.Parameters.Add("@factor", dr("factor"))
            cmd.Parameters.Add("@buy_price", dr("buy_price"))
            cmd.Parameters.Add("@qty", dr("qty"))
            cmd.Parameters.Add("@net_price", dr("net_price"))
            cmd.Parameters.Add("@branch_master_id", dr("branch_master_id"))
            cmd.Parameters.Add("@inventory_master_id", dr("inventory_master_id"))
            cmd.Parameters.Add("@line_discount", dr("line_discount"))
            cmd.Parameters.Add("@actual_price", dr("actual_price"))

            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' Rolls back the shared transaction on this line's own error. The exception is not
            ' rethrown, so update_grn carries on with its next step.
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Sub

    ''' <summary>
    ''' Joins the tran_id of every line whose status is "old" into a comma list, for example ids 4,
    ''' 7 and 9 give "4,7,9". With no such line the result stays Nothing.
    ''' </summary>
    Public Function get_purchase_details_tran_id_array() As String
        Dim result As String
        For Each dr As DataRow In dst_doc.Tables("details").Rows
            If dr("status") = "old" Then
                If IsNothing(result) Then
                    result = dr("tran_id")
                Else
                    result = result & "," & dr("tran_id")
                End If
            End If
        Next

        Return result
    End Function
    ''' <summary>
    ''' Sends the document reference and the list of "old" tran_ids to delete_purchase_details. When
    ''' no line is "old" it returns before executing, so nothing is sent for that document.
    ''' </summary>
    Public Sub delete_purchase_details(ByVal cmd As SqlClient.SqlCommand, ByVal docref As String)
        Try


            Dim str As String = get_purchase_details_tran_id_array()

            cmd.Parameters.Clear()
            cmd.CommandText = "delete_purchase_details"
            ' The parameters are added before the empty-list check, so an early exit leaves
            ' @doc_ref on the command; the next caller clears it anyway.
            cmd.Parameters.Add("@doc_ref", docref)

            If IsNothing(str) Then
                Exit Sub
            End If
            cmd.Parameters.Add("@purchase_details_tran_id_array", str)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the form to an empty, open document. select_invoice("") is used to get the empty
    ''' header, details and units tables with their columns, so the grid columns exist before they
    ''' are made editable below.
    ''' </summary>
    Public Sub clear_document()
        Try


            btn_post.Enabled = True
            btn_update_record.Enabled = True
            state = "o"
            dst_doc = New DataSet
            txt_doc_ref.Text = ""
            txt_description.Text = ""
            select_invoice("")
            ' Setting 0 first makes the next assignment a real change, so SelectedValueChanged
            ' fires and load_warehouse reloads the warehouses for the login branch.
            cmb_branch_master.SelectedValue = 0
            cmb_warehouse.SelectedValue = 0
            cmb_branch_master.SelectedValue = branch_master_id
            cmb_supplier.SelectedValue = 0

            dg_grn_details.Columns("qty").ReadOnly = False
            dg_grn_details.Columns("factor").ReadOnly = False
            dg_grn_details.Columns("net_price").ReadOnly = False
            dg_grn_details.Columns("net_price").ReadOnly = False
            dg_grn_details.Columns("buy_price").ReadOnly = False
            btn_sub_delete.Enabled = True
            btn_sub_add.Enabled = True
            cmb_supplier.Enabled = True
            dt_doc_date.Enabled = True

            ' Posting is allowed only when the first privilege row for Allow_Post_To_Account
            ' converts to True.
            btn_post.Enabled = CBool(get_emp_privilage(Privilage_parameters.Allow_Post_To_Account, Nothing)(0).Item("sys_privilage_value"))


            update_grid()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    ''' <summary>
    ''' Once any line exists, branch and warehouse are locked. Add_Item stamps each line with the
    ''' branch and warehouse selected at that moment, and the stock procedures use those stamped
    ''' values.
    ''' </summary>
    Public Sub update_header()
        If dst_doc.Tables("details").Rows.Count > 0 Then
            cmb_warehouse.Enabled = False
            cmb_branch_master.Enabled = False
        Else
            cmb_warehouse.Enabled = True
            cmb_branch_master.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Loads a document by reference through load_sales_invoice_header on its own connection. The
    ''' procedure must return three result sets: header, lines and units. Only the first keeps its
    ''' name, and the next two are renamed "details" and "units" for the rest of the form. An empty
    ''' reference yields empty tables, which clear_document relies on.
    ''' </summary>
    Public Sub select_invoice(ByVal doc_ref As String)
        Try
            dst_doc = New DataSet

            Dim conn As SqlConnection = Get_Connection()
            Dim str As String = "load_sales_invoice_header"

            Dim cmd As New SqlCommand(str, conn)
            cmd.CommandType = CommandType.StoredProcedure

            cmd.Parameters.Add("@doc_ref", doc_ref)

            Dim da As New SqlDataAdapter(cmd)

            da.Fill(dst_doc, "load_sales_invoice_header")

            If Not IsNothing(conn) Then
                If conn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    conn.Close()
                End If
                conn.Dispose()
            End If
            cmd.Dispose()
            dst_doc.Tables(1).TableName = "details"
            dst_doc.Tables(2).TableName = "units"


            ' Header values are copied to the controls only when a header row came back. Nullable
            ' columns fall back to "", 0 or Nothing through IsNull.
            If dst_doc.Tables("load_sales_invoice_header").Rows.Count > 0 Then
                Dim dr As DataRow = Nothing
                dr = dst_doc.Tables(0).Rows(0)
                txt_doc_ref.Text = IsNull(dr("doc_ref"), "")
                If IsDate(dr("doc_date")) Then dt_doc_date.Value = dr("doc_date")
                txt_description.Text = IsNull(dr("doc_description"), "")
                from_doc_ref = IsNull(dr("from_doc_ref"), Nothing)
                from_doc_type = IsNull(dr("from_doc_type"), 0)
                cmb_supplier.SelectedValue = dr("supplier_id")
                state = dr("status")
                txt_supp_ref.Text = IsNull(dr.Item("supp_ref"), "")
                cmb_branch_master.SelectedValue = IsNull(dr.Item("branch_master_id"), "")
                cmb_warehouse.SelectedValue = IsNull(dr.Item("inventory_master_id"), "")
                txt_tot_disc_amt.Text = IsNull(dr.Item("total_discount"), 0)
                txt_tot_line_disc_amt.Text = IsNull(dr.Item("total_line_discount"), 0)
            End If

            ' Every column is first hidden and made read-only. Only the columns listed below are
            ' shown, and the editable ones share one background tint.
            dg_grn_details.DataSource = dst_doc
            dg_grn_details.DataMember = "details"
            'show columns
            For Each c As DataGridViewColumn In dg_grn_details.Columns
                c.Visible = False
                c.ReadOnly = True
            Next

            dg_grn_details.Columns("unit_name").Visible = True


            dg_grn_details.Columns("factor").Visible = True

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
            ' Unit, last and per-unit prices show five decimals, while net price and line discount
            ' use currency_format.
            dg_grn_details.Columns("buy_price").DefaultCellStyle.Format = ("0.00000")
            dg_grn_details.Columns("buy_price").HeaderText = "Unit Price"

            dg_grn_details.Columns("actual_price").Visible = True
            dg_grn_details.Columns("actual_price").ReadOnly = True
            dg_grn_details.Columns("actual_price").HeaderText = "Last Price"
            dg_grn_details.Columns("actual_price").DefaultCellStyle.Format = ("0.00000")

            dg_grn_details.Columns("price_per_unit").Visible = True
            dg_grn_details.Columns("price_per_unit").ReadOnly = True
            dg_grn_details.Columns("price_per_unit").DefaultCellStyle.Format = ("0.00000")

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
            ' Both unit name columns are coloured even though only one is shown, so switching
            ' language needs no extra styling.
            dg_grn_details.Columns("unit_master_ar_name").DefaultCellStyle.BackColor = Color.LimeGreen
            dg_grn_details.Columns("unit_master_en_name").DefaultCellStyle.BackColor = Color.LimeGreen

            update_header()

            update_grid()
            ' A posted document stays editable only with the Allow_Edit_GRN_After_Post privilege.
            ' Without it, the editable columns, line buttons, date, supplier and post button are
            ' all locked.
            If state = "p" Then

                If Not allow_edit_after_post Then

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
    ''' Sums net_price and qty over the detail rows, with nulls counted as 0, and refreshes the
    ''' per-unit price of each grid row. The quantity total adds raw qty and ignores factor, so 2
    ''' boxes with factor 12 count as 2.
    ''' </summary>
    Public Sub update_grid()


        Dim total_buy_price As Decimal
        Dim sum_qty As Decimal
        For Each dr As DataRow In dst_doc.Tables("details").Rows
            total_buy_price = total_buy_price + IsNull(dr("net_price"), 0)
            sum_qty = sum_qty + IsNull(dr("qty"), 0)
        Next
        For Each r As DataGridViewRow In dg_grn_details.Rows
            update_price_row(r)
        Next

        txt_total_buy_price.Text = Format(total_buy_price, currency_format)
        txt_total_qty.Text = sum_qty
    End Sub
    'functions
    Public Function get_specification_array() As String
        Dim result As String
        If dst_specific_array.Tables.Count > 0 Then
            For Each dr As DataRow In dst_specific_array.Tables(0).Rows
                If IsNothing(result) Then
                    result = dr("value")
                Else
                    result = result & "," & dr("value")
                End If
            Next
            Return result
        Else
            Return ""
        End If


    End Function
    ''' <summary>
    ''' Returns one more than the highest tran_id among the lines, so ids 3 and 7 give 8, and an
    ''' empty list gives 1. It only has to be unique within the grid, because lines with status
    ''' "new" are sent with tran_id 0.
    ''' </summary>
    Public Function get_new_tran_id() As Integer
        Dim result As Integer
        For Each dr As DataRow In dst_doc.Tables("details").Rows
            If dr("tran_id") > result Then
                result = dr("tran_id")
            End If
        Next
        Return result + 1
    End Function

    'sub-controls
    Public Sub Add_Item(ByVal item_master_en_name As String, ByVal item_master_ar_name As String, ByVal unit_master_en_name As String, ByVal unit_master_ar_name As String, ByVal barcode As String, ByVal qty As Decimal, ByVal tran_id As Integer, ByVal item_master_id As Integer, ByVal barcode_master_id As Integer, ByVal unit_master_id As Integer, ByVal buy_price As Decimal, ByVal factor As Decimal, ByVal from_tran_id As Integer, ByVal status As String, ByVal unit_name As String, ByVal avg_cost As Decimal)
        Dim dr As DataRow
        dr = dst_doc.Tables("details").Rows.Add
        dr("item_master_en_name") = item_master_en_name
        dr("item_master_ar_name") = item_master_ar_name
        dr("unit_master_en_name") = unit_master_en_name
        dr("unit_master_ar_name") = unit_master_ar_name
        dr("barcode") = barcode
        dr("qty") = qty
        dr("tran_id") = tran_id
        dr("item_master_id") = item_master_id
        dr("barcode_master_id") = barcode_master_id
        dr("unit_master_id") = unit_master_id
        dr("buy_price") = buy_price
        dr("factor") = factor
        dr("status") = status
        dr("from_tran_id") = from_tran_id
        dr("branch_master_id") = cmb_branch_master.SelectedValue
        dr("inventory_master_id") = cmb_warehouse.SelectedValue
        dr("unit_name") = unit_name
        dr("actual_price") = avg_cost
        dr("price_per_unit") = 0
        dst_doc.AcceptChanges()
    End Sub

    Private Sub btn_sub_add_Click(sender As Object, e As EventArgs) Handles btn_sub_add.Click

        ' Lines take their warehouse from the combo, so adding is refused until a warehouse id
        ' above 0 is selected.
        If cmb_warehouse.SelectedValue <= 0 Then
            MsgBox("Please select warehouse first!", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Exit Sub
        End If

        Dim frm As New frm_select_item_modifier

        'add item specifications
        frm.specific_array = get_specification_array()
        frm.branch_master_id = cmb_branch_master.SelectedValue
        frm.inventory_master_id = cmb_warehouse.SelectedValue
        frm.dst_inventory = New DataSet
        ' The warehouse table is copied because a DataTable already owned by a DataSet cannot be
        ' added to a second one.
        frm.dst_inventory.Tables.Add(cmb_warehouse.DataSource.copy)
        If frm.ShowDialog = DialogResult.OK Then
            If Not IsNothing(frm.selected_record) Then

                Dim tran_id As Integer = get_new_tran_id()

                Dim avg_cost As Decimal = IsNull(frm.selected_record.Cells("avg_cost").Value, 0)
                ' New lines start with buy price 0, no from_tran_id and status "new". Quantity and
                ' factor come from the picker's text boxes, and the unit comes from its unit
                ' combo.
                Add_Item(frm.selected_record.Cells("item_master_en_name").Value, IsNull(frm.selected_record.Cells("item_master_ar_name").Value, ""), frm.cmb_unit_master.SelectedItem.row("unit_master_en_name"), frm.cmb_unit_master.SelectedItem.row("unit_master_ar_name"), IsNull(frm.selected_record.Cells("barcode").Value, ""), frm.txt_qty.Text, tran_id, IsNull(frm.selected_record.Cells("item_master_id").Value, ""), IsNull(frm.selected_record.Cells("barcode_master_id").Value, 0), frm.cmb_unit_master.SelectedValue, 0.0, frm.txt_factor.Text, Nothing, "new", frm.selected_record.Cells("unit_master_en_name").Value, avg_cost)
                dst_doc.AcceptChanges()
                dg_grn_details.Refresh()
                ' Scrolls to the last row's quantity cell and starts editing, so the user can type
                ' the quantity of the line just added.
                dg_grn_details.FirstDisplayedCell = dg_grn_details.Rows(dg_grn_details.Rows.Count - 1).Cells("qty")
                dg_grn_details.BeginEdit(False)
                update_grid()
                update_header()
                dg_grn_details.Focus()
            End If

        End If

    End Sub

    Private Sub btn_sub_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_sub_delete.Click
        If IsNothing(dg_grn_details.CurrentRow) Then
        Else
            If MsgBox("Are you sure you want to remove selected item from Current GRN ?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = DialogResult.Yes Then
                ' The bound row's DataRow is deleted (Mono's grid, told to remove the row, drops
                ' only its own); the current cell is let go first, so the edit Add opened is not
                ' written into the next line. AcceptChanges then drops it from Rows. Without that,
                ' the loops that read dr("status") would hit a deleted row, and its tran_id would
                ' still go into the list of kept rows on save.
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
    ''' Returns True whenever a supplier is selected, even if the user then answers No, and False
    ''' when no supplier is selected. The grid is recalculated before update_grn, so price_per_unit
    ''' and the totals match the lines being saved.
    ''' </summary>
    Public Function save() As Boolean

        If cmb_supplier.SelectedValue = 0 Then
            MsgBox("Please ,select supplier !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            cmb_supplier.Focus()
            Exit Function
        Else
            If MsgBox("Are you sure you want to save ?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = DialogResult.Yes Then
                update_grid()
                update_grn()
            End If
            save = True
        End If

    End Function

    Private Sub btn_update_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_update_record.Click
        save()
    End Sub

    ''' <summary>
    ''' Asks for confirmation only when the current document has lines; an empty or unloaded
    ''' document is cleared at once.
    ''' </summary>
    Private Sub btn_clear_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_clear_record.Click
        If Not IsNothing(dst_doc) Then
            If dst_doc.Tables("details").Rows.Count > 0 Then
                If MsgBox("Are you sure you want to generate new document ?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = DialogResult.No Then Exit Sub
                clear_document()
            Else
                clear_document()
            End If
        Else
            clear_document()
        End If
    End Sub

    ''' <summary>
    ''' Does nothing when net price is 0 or empty, so the cell keeps its earlier value and colour.
    ''' Otherwise price per base unit = net_price / (qty × factor): net 240, qty 2, factor 12 gives
    ''' 10. With qty × factor not above 0, the price is set to 0 and the colour check is skipped.
    ''' </summary>
    Public Sub update_price_row(ByVal dr As DataGridViewRow)
        If Not IsNull(dr.Cells("net_price").Value, 0) = 0 Then
            If IsNull(dr.Cells("qty").Value, 0) * IsNull(dr.Cells("factor").Value, 0) > 0 Then
                If (IsNull(dr.Cells("qty").Value * dr.Cells("factor").Value, 0) > 0) Then
                    dr.Cells("price_per_unit").Value = IsNull(dr.Cells("net_price").Value, 0) / (dr.Cells("qty").Value * dr.Cells("factor").Value)
                Else
                    dr.Cells("price_per_unit").Value = 0
                End If
            Else
                dr.Cells("price_per_unit").Value = 0
                Exit Sub
            End If
            If IsNull(dr.Cells("net_price").Value, 0) > 0 Then
                If (IsNull(dr.Cells("qty").Value * dr.Cells("factor").Value, 0) > 0) Then
                    dr.Cells("price_per_unit").Value = IsNull(dr.Cells("net_price").Value, 0) / (dr.Cells("qty").Value * dr.Cells("factor").Value)
                Else
                    dr.Cells("price_per_unit").Value = 0
                End If
            Else
                dr.Cells("price_per_unit").Value = 0
            End If

            ' Marks the cell red when the unit price is more than 10 percent above actual_price.
            ' With actual 10 and price 12 the difference is 20 percent, so the cell turns red;
            ' with price 10.5 it is 5 percent, so the cell is white.
            If IsNull(dr.Cells("price_per_unit").Value, 0) > 0 And IsNull(dr.Cells("actual_price").Value, 0) > 0 Then

                Dim diff As Decimal = IsNull(dr.Cells("price_per_unit").Value, 0) - IsNull(dr.Cells("actual_price").Value, "")
                If IsNull(dr.Cells("actual_price").Value, 0) > 0 Then
                    If (diff / dr.Cells("actual_price").Value) * 100 > 10 Then
                        dr.Cells("price_per_unit").Style.BackColor = Color.Red
                    Else
                        dr.Cells("price_per_unit").Style.BackColor = Color.White
                    End If
                Else
                    dr.Cells("price_per_unit").Style.BackColor = Color.Red
                End If
            End If

        End If
    End Sub

    Private Sub dg_lpo_details_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg_grn_details.CellEndEdit
        Try

            ' Keeps net_price, buy_price and line_discount consistent with each other. Editing
            ' buy_price sets net = buy × qty − line discount: 5 × 4 − 2 = 18. Editing net_price or
            ' qty sets buy = net ÷ qty when qty is above 0: 18 ÷ 6 = 3. Editing line_discount
            ' changes nothing here.
            Select Case dg_grn_details.Columns(e.ColumnIndex).Name
                Case "net_price"
                    If IsNull(dg_grn_details.Rows(e.RowIndex).Cells("qty").Value, "") > 0 Then
                        dg_grn_details.Rows(e.RowIndex).Cells("buy_price").Value = IsNull(dg_grn_details.Rows(e.RowIndex).Cells("net_price").Value, 0) / dg_grn_details.Rows(e.RowIndex).Cells("qty").Value
                    End If
                Case "buy_price"
                    dg_grn_details.Rows(e.RowIndex).Cells("net_price").Value = ((dg_grn_details.Rows(e.RowIndex).Cells("buy_price").Value * dg_grn_details.Rows(e.RowIndex).Cells("qty").Value) - IsNull(dg_grn_details.Rows(e.RowIndex).Cells("line_discount").Value, 0))
                Case "qty"
                    If IsNull(dg_grn_details.Rows(e.RowIndex).Cells("qty").Value, "") > 0 Then
                        dg_grn_details.Rows(e.RowIndex).Cells("buy_price").Value = IsNull(dg_grn_details.Rows(e.RowIndex).Cells("net_price").Value, 0) / dg_grn_details.Rows(e.RowIndex).Cells("qty").Value
                    End If

            End Select

            update_grid()
        Catch ex As Exception
            ' Totals are refreshed even after an error, so the text boxes still match the grid
            ' when the message is shown.
            update_grid()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try

    End Sub

    ''' <summary>
    ''' Prints the current note. The query joins the header, lines, item, unit, supplier, branch,
    ''' company, warehouse and employee tables, and fills the table name the report expects.
    ''' </summary>
    Private Sub btn_find_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_print.Click
        Try


            Dim conn As SqlConnection = Get_Connection()
            Dim str As String
            str = "SELECT        dbo.purchase_header.doc_id, dbo.purchase_header.doc_ref, dbo.purchase_header.doc_date, dbo.pu_supplier_master.supplier_name_en, dbo.purchase_header.net_buy_price,                           " & _
                  "dbo.purchase_header.total_buy_price, dbo.purchase_header.total_line_discount, dbo.purchase_header.total_discount, dbo.purchase_details.tran_id, dbo.purchase_details.qty, dbo.purchase_details.buy_price,                           " & _
                  "dbo.purchase_details.net_price, dbo.purchase_details.factor, dbo.inv_item_master.item_master_en_name, dbo.sys_company_master.company_master_en_name,                           " & _
                  "dbo.sys_branch_master.branch_master_en_name, dbo.purchase_header.doc_description, dbo.purchase_details.item_master_id, dbo.purchase_details.barcode_master_id, dbo.purchase_details.barcode,                           " & _
                  "dbo.purchase_details.unit_master_id, dbo.inv_unit_master.unit_master_en_name, dbo.inventory_master.inventory_master_name, dbo.purchase_header.inventory_master_id, dbo.purchase_header.status,                             " & _
                  "inv_unit_master_1.unit_master_en_name AS basic_unit, dbo.hr_employee_master.emp_name, dbo.purchase_header.supp_ref, dbo.purchase_header.supplier_id " & _
                  "FROM            dbo.inv_item_master INNER JOIN                         " & _
                  "dbo.purchase_details ON dbo.inv_item_master.item_master_id = dbo.purchase_details.item_master_id INNER JOIN                          " & _
                  "dbo.purchase_header ON dbo.purchase_details.doc_id = dbo.purchase_header.doc_id AND dbo.purchase_details.doc_ref = dbo.purchase_header.doc_ref INNER JOIN                          " & _
                  "dbo.pu_supplier_master ON dbo.purchase_header.supplier_id = dbo.pu_supplier_master.supplier_id INNER JOIN                          " & _
                  "dbo.sys_branch_master ON dbo.purchase_header.branch_master_id = dbo.sys_branch_master.branch_master_id INNER JOIN                          " & _
                  "dbo.sys_company_master ON dbo.sys_branch_master.company_master_id = dbo.sys_company_master.company_master_id INNER JOIN                          " & _
                  "dbo.inv_unit_master ON dbo.purchase_details.unit_master_id = dbo.inv_unit_master.unit_master_id INNER JOIN                          " & _
                  "dbo.inventory_master ON dbo.purchase_header.branch_master_id = dbo.inventory_master.branch_master_id AND                           " & _
                  "dbo.purchase_header.inventory_master_id = dbo.inventory_master.inventory_master_id INNER JOIN                          " & _
                  "dbo.inv_unit_master AS inv_unit_master_1 ON dbo.inv_item_master.unit_master_id = inv_unit_master_1.unit_master_id INNER JOIN                          " & _
                  "dbo.hr_employee_master ON dbo.purchase_header.emp_id = dbo.hr_employee_master.emp_id  where (purchase_header.document_type_id = 12 ) "
            ' isnull falls back to every document only when @doc_ref is NULL. With a blank
            ' reference the literal "0" is sent, so the filter matches only a header whose
            ' reference is "0".
            str = str & " and (purchase_header.doc_ref = isnull(@doc_ref,purchase_header.doc_ref))"
            Dim cmd As New SqlCommand(str, conn)
            cmd.CommandType = CommandType.Text
            If txt_doc_ref.Text = "" Then
                cmd.Parameters.Add("@doc_ref", "0")
            Else

                cmd.Parameters.Add("@doc_ref", txt_doc_ref.Text)
            End If
            Dim ds As New DataSet
            Dim da As New SqlDataAdapter(cmd)

            Dim rpt As New rpt_purchase_grn_report
            da.Fill(ds, "goods_receipt_note_report")
            Dim frm As New frm_rpt_view

            rpt.SetDataSource(ds)
            frm.CrystalReportViewer1.ReportSource = rpt
            ' The viewer is shown non-modally, so the form stays usable while the report is open.
            frm.Show()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Binds all suppliers to the supplier combo, showing the Arabic or English name while keeping
    ''' supplier_id as the value.
    ''' </summary>
    Public Sub load_supplier_master()

        Try
            Dim str As String = "load_pu_supplier_master"
            Dim cmd As New SqlCommand(str, Connect)
            cmd.CommandType = CommandType.StoredProcedure

            Dim da As New SqlDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds, "load_pu_supplier_master")
            cmb_supplier.DataSource = ds.Tables("load_pu_supplier_master")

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
    ''' Remembers the selected supplier, or 0 when SelectedValue is not numeric, then reloads the
    ''' list after the supplier form closes and restores that selection.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim last_id As Integer
        If IsNumeric(cmb_supplier.SelectedValue) Then
            last_id = cmb_supplier.SelectedValue
        End If

        Dim frm As New frm_pu_supplier_master
        frm.ShowDialog()

        load_supplier_master()
        cmb_supplier.SelectedValue = last_id


    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim frm As New pop_find
        ' Opens a supplier search; each "field:caption" pair names a result column and its header.
        ' The list is reloaded before selecting, so a supplier the search can return is in the
        ' combo.
        frm.Find("select supplier_id,supplier_name_en,supplier_name_ar", "pu_supplier_master", "", "", 0, {"supplier_id:ID", "supplier_name_en:supplier Name", "supplier_name_ar:Other Name"})
        If frm.ShowDialog = DialogResult.OK Then
            load_supplier_master()
            cmb_supplier.SelectedValue = frm.DataGridRow.Cells("supplier_id").Value
        End If
    End Sub

    Private Sub cmb_branch_master_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_branch_master.SelectedValueChanged
        ' While DataSource is set before ValueMember, SelectedValue can be a DataRowView instead
        ' of an id, so warehouses are reloaded only for a numeric value.
        If IsNumeric(cmb_branch_master.SelectedValue) Then
            load_warehouse()
        End If
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles btn_find_record.Click
        Dim frm As New frm_find_purchase_doc
        frm.document_type_id = 12
        ' The option that lists posted documents is shown only to users allowed to edit after
        ' posting.
        frm.rd_post_doc.Visible = allow_edit_after_post
        If frm.ShowDialog = DialogResult.OK Then
            clear_document()
            select_invoice(frm.selected_record.Cells("doc_ref").Value)
        End If
    End Sub

    ''' <summary>
    ''' Looks up the conversion factor for the row's item and unit and writes it to the row, using 1
    ''' when no row or a null factor comes back. The edit is ended and the changes accepted, so the
    ''' new value is in the bound DataRow.
    ''' </summary>
    Public Sub load_unit_item_factor(ByVal dr As DataGridViewRow)
        Try
            Dim str As String = "load_unit_item_factor"
            Dim conn As SqlConnection = Get_Connection()
            Dim cmd As New SqlCommand(str, conn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@item_master_id", dr.Cells("item_master_id").Value)
            cmd.Parameters.Add("@unit_master_id", dr.Cells("unit_master_id").Value)

            Dim da As New SqlDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds, "load_unit_item_factor")


            If Not IsNothing(conn) Then
                If conn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    conn.Close()
                End If
                conn.Dispose()
            End If
            cmd.Dispose()

            If Not IsNothing(ds.Tables) Then
                If ds.Tables(0).Rows.Count > 0 Then
                    dr.Cells("factor").Value = IsNull(ds.Tables(0).Rows(0).Item("factor"), 1)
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
    ''' A posted document opens the unit picker only with the edit-after-post privilege. The picker
    ''' opens only from the English unit name column and on data rows, since the header row has
    ''' index −1.
    ''' </summary>
    Private Sub dg_grn_details_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg_grn_details.CellDoubleClick
        If state = "p" Then
            If allow_edit_after_post = False Then
                Exit Sub
            End If

        End If

        If e.ColumnIndex = dg_grn_details.Columns("unit_master_en_name").Index Then
            If e.RowIndex >= 0 Then
                Dim frm As New pop_find
                frm.Find("select unit_master_id, unit_master_en_name", "inv_unit_master", "", "", 0, {"unit_master_en_name:Unit Name", "unit_master_id:ID"})
                Dim dr As DataGridViewRow = dg_grn_details.Rows(e.RowIndex)

                If frm.ShowDialog = DialogResult.OK Then


                    dr.Cells("unit_master_id").Value = frm.DataGridRow.Cells("unit_master_id").Value
                    dr.Cells("unit_master_en_name").Value = frm.DataGridRow.Cells("unit_master_en_name").Value


                    ' A new unit means a new factor, and the factor changes price_per_unit, so the
                    ' factor is reloaded before the grid is recalculated.
                    load_unit_item_factor(dr)
                    dg_grn_details.EndEdit()
                    dst_doc.AcceptChanges()
                    update_grid()
                End If

            End If
        End If

    End Sub
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles btn_post.Click

        If MsgBox("Are you sure you want to post to account ?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = DialogResult.Yes Then
            ' state is set before saving because update_grn sends it as @status. The buttons are
            ' disabled only when save returns True.
            state = "p"
            If save() Then
                btn_post.Enabled = False
                btn_update_record.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' The DesignMode guard keeps the designer from running the database calls. Branches are loaded
    ''' first, which also loads warehouses; then suppliers and parameters; then clear_document
    ''' resets the form before the privileges are read.
    ''' </summary>
    Public Sub load_data()
        If Not Me.DesignMode Then
            load_branch_master()
            load_supplier_master()
            load_inventory_pramaters()

            clear_document()
            btn_post.Enabled = CBool(get_emp_privilage(Privilage_parameters.Allow_Post_To_Account, Nothing)(0).Item("sys_privilage_value"))
            ' Each privilege is read from the first row returned for its parameter; a null
            ' edit-after-post value falls back to False.
            allow_edit_before_post = IsNull(CBool(get_emp_privilage(Privilage_parameters.Allow_Edit_GRN_Before_Post, Nothing)(0).Item("sys_privilage_value")), False)
            allow_edit_after_post = IsNull(get_emp_privilage(Privilage_parameters.Allow_Edit_GRN_After_Post, Nothing)(0).Item("sys_privilage_value"), False)

        End If
    End Sub

    Private Sub frm_backoffice_sales_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        load_data()

    End Sub
End Class
