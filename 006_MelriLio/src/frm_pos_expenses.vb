' Edits goods receipt notes for one branch and warehouse: purchase_header rows of document type 13
' with their purchase_details lines. On load the form binds the branch, supplier, warehouse and
' payment lists, then clear_document starts an empty document through select_grn(""). select_grn
' fills dst_doc with the header, the lines and the units, binds the grid, and sets which controls
' can be edited. Users add lines through the item picker and edit cells, and CellEndEdit keeps
' unit price and net price in step. save calls update_grn, which in one transaction writes the
' header, rewrites every line, updates inv_item_on_hand, recomputes header totals and, when Status
' is "p", runs the stock step before reloading. The shared state is dst_doc, Status, myTrans and
' the module connection Connect.
Imports System.Data
Imports System.Data.SqlClient
Public Class frm_pos_expenses
    Public pos_shift_id As Integer


    Public open_drawer_master_id As Integer
    ''' <summary>
    ''' The current document. Table 0 is the header, named load_purchase_header_grn; "details" holds
    ''' the lines bound to the grid; "units" holds every unit. select_grn and clear_document replace
    ''' it whole, and the totals, save and transfer code all read from it.
    ''' </summary>
    Dim dst_doc As DataSet
    Dim from_doc_ref As String
    ''' <summary>
    ''' Document type of the source document, taken from the header query's subquery on
    ''' purchase_header.
    ''' </summary>
    Dim from_doc_type As Integer
    ''' <summary>
    ''' Parameter rows filled by load_inventory_pramaters and joined into a string by
    ''' get_specification_array.
    ''' </summary>
    Dim dst_specific_array As DataSet
    ''' <summary>
    ''' Sent to the update_grn and update_grn_details procedures, and used to filter the find dialog
    ''' and the report query, so that only documents of this type are read or written.
    ''' </summary>
    Dim document_type_id As Integer = 13
    ''' <summary>
    ''' Opened in update_grn and shared by delete_purchase_details and update_purchase_details,
    ''' which roll it back themselves when their own statement fails.
    ''' </summary>
    Dim myTrans As SqlClient.SqlTransaction
    ''' <summary>
    ''' "o" marks an open document and is what clear_document resets to. "p" makes update_grn run
    ''' the stock step and makes select_grn lock the form unless allow_edit_after_post is set.
    ''' </summary>
    Private _Status As String = "o"
    ''' <summary>
    ''' Both flags are read from employee privileges in load_data. allow_edit_after_post decides
    ''' whether a posted document stays editable and whether the find dialog offers posted
    ''' documents.
    ''' </summary>
    Dim allow_edit_before_post As Boolean
    Dim allow_edit_after_post As Boolean

    ''' <summary>
    ''' Reads the value rows of system parameter 34 for the logged-in branch into a new DataSet, so
    ''' each call replaces the earlier result. If the query fails, dst_specific_array is left with
    ''' no tables or rows from this call.
    ''' </summary>
    Public Sub load_inventory_pramaters()
        Try
            dst_specific_array = New DataSet
            Dim str_sec_imventory_pramaters As String = "select value  from sys_parameter_value where sys_parameter_id = 34 and branch_master_id=@branch_master_id"
            Dim cmd_Sec_imventory_pramaters As New SqlClient.SqlCommand(str_sec_imventory_pramaters, Connect)
            cmd_Sec_imventory_pramaters.CommandType = CommandType.Text
            cmd_Sec_imventory_pramaters.Parameters.Add("@branch_master_id", mymodule.branch_master_id)
            Dim dta_Sec_imventory_pramaters As New SqlClient.SqlDataAdapter(cmd_Sec_imventory_pramaters)
            Dim dst_Sec_imventory_pramaters As New DataSet
            ' The adapter opens and closes Connect itself when it is closed, and the rows land in
            ' a table named sys_parameter_value.
            dta_Sec_imventory_pramaters.Fill(dst_specific_array, "sys_parameter_value")
            cmd_Sec_imventory_pramaters.Dispose()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the branch combo to the branches returned for the current company. Selected_Language
    ''' chooses which name column is shown.
    ''' </summary>
    Public Sub load_branch_master()
        Try


            Dim str_branch_master As String = "load_sys_branch_master"
            Dim cmd_branch_master As New SqlClient.SqlCommand(str_branch_master, Connect)
            cmd_branch_master.CommandType = CommandType.StoredProcedure
            cmd_branch_master.Parameters.Add("@company_master_id", mymodule.company_master_id)
            Dim dta_branch_master As New SqlClient.SqlDataAdapter(cmd_branch_master)
            Dim dst_branch_master As New DataSet
            dta_branch_master.Fill(dst_branch_master, "load_sys_branch_master")
            cmb_branch_master.DataSource = dst_branch_master.Tables("load_sys_branch_master")
            If Selected_Language = "arabic" Then
                cmb_branch_master.DisplayMember = "branch_master_ar_name"
            Else
                cmb_branch_master.DisplayMember = "branch_master_en_name"
            End If
            ' The SelectedValueChanged handler loads warehouses only once SelectedValue is
            ' numeric, which is after ValueMember points at branch_master_id.
            cmb_branch_master.ValueMember = "branch_master_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the payment combo to the first table of the module's branch payment-type DataSet. Here
    ''' the display language comes from default_language_master_id rather than Selected_Language.
    ''' </summary>
    Public Sub load_branch_payment_method()
        Try
            Dim dst_count As Integer = mymodule.dst_sys_branch_payment_type_master.Tables.Count
            cmb_payment.DataSource = mymodule.dst_sys_branch_payment_type_master.Tables(0)
            cmb_payment.ValueMember = "branch_payment_type_id"
            If default_language_master_id = language_master.Arabic Then
                cmb_payment.DisplayMember = "branch_payment_type_ar_name"
            Else
                cmb_payment.DisplayMember = "branch_payment_type_en_name"
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the warehouses of the branch currently chosen in the branch combo. It runs from the
    ''' branch SelectedValueChanged handler, so the warehouse list follows the branch.
    ''' </summary>
    Public Sub load_warehouse()
        Try


            ' The constant on_hand and avg_cost columns give the warehouse table those columns.
            ' The add-line handler copies this table into the item picker.
            Dim str_ As String = "select *,0.000 as on_hand ,0.000 as avg_cost from inventory_master where branch_master_id=@branch_master_id and company_master_id=@company_master_id"
            Dim cmd As New SqlClient.SqlCommand(str_, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
            Dim dta As New SqlClient.SqlDataAdapter(cmd)
            Dim dst As New DataSet
            dta.Fill(dst, "inventory_master")
            cmb_warehouse.DataSource = dst.Tables("inventory_master")
            cmb_warehouse.DisplayMember = "inventory_master_name"
            cmb_warehouse.ValueMember = "inventory_master_id"

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub


    Public Property Status() As String
        Get
            Return _Status
        End Get
        Set(ByVal value As String)
            _Status = value
        End Set
    End Property

    ''' <summary>
    ''' Saves the document in one transaction. The header goes through the update_grn procedure,
    ''' every detail line is deleted and written again, totals are recomputed, and posted documents
    ''' run the stock step. After commit the document is reloaded. new_rec only picks the success
    ''' message: an empty reference means a new note.
    ''' </summary>
    Public Sub update_grn()
        Dim new_rec As Boolean = True
        If txt_doc_ref.Text = "" Then
            new_rec = True
        Else
            new_rec = False
        End If
        ' Pooled connections are dropped and Connect is replaced before the transaction starts.
        ' Every other loader here uses Connect, so afterwards they all run on this new connection.
        SqlClient.SqlConnection.ClearAllPools()
        Connect = conn.Get_Connection
        Dim cmd As SqlCommand
        cmd = Connect.CreateCommand
        cmd.CommandType = CommandType.StoredProcedure
        ' Start a local transaction.
        myTrans = Connect.BeginTransaction()
        ' Must assign both transaction object and connection 

        cmd.Connection = Connect
        ' The helpers reuse this one command object, so each statement they run joins myTrans.
        cmd.Transaction = myTrans
        Try
            Dim doc_id As Integer = 0
            Dim doc_ref As String = Nothing
            doc_ref = txt_doc_ref.Text
            ' First time Add New Invoice header
            If dst_doc.Tables(0).Rows.Count = 0 Then
                Dim rw As DataRow = dst_doc.Tables(0).Rows.Add
                rw("branch_master_id") = cmb_branch_master.SelectedValue
                rw("inventory_master_id") = cmb_warehouse.SelectedValue
                rw("supplier_id") = cmb_supplier.SelectedValue
                dst_doc.AcceptChanges()
            Else
                ' A loaded document sends back its stored doc_id and doc_ref, so the procedure
                ' updates that header.
                doc_id = IsNull(dst_doc.Tables(0).Rows(0).Item("doc_id"), 0)
                doc_ref = IsNull(dst_doc.Tables(0).Rows(0).Item("doc_ref"), "")
            End If
            ' ......................................
            cmd.CommandText = "update_grn"
            ' @doc_ref and @doc_id are InputOutput so the procedure can return the keys it
            ' assigns. The VarChar size of 50 is needed for a string output parameter.
            cmd.Parameters.Add("@doc_ref", SqlDbType.VarChar, 50).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@doc_ref").Value = doc_ref
            cmd.Parameters.Add("@document_type_id", document_type_id)
            cmd.Parameters.Add("@doc_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@doc_id").Value = doc_id
            ' The date is sent as text in the format held in date_frmt.
            cmd.Parameters.Add("@doc_date", Format(dt_doc_date.Value, date_frmt))
            cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
            cmd.Parameters.Add("@from_doc_ref", from_doc_ref)
            cmd.Parameters.Add("@doc_description", txt_description.Text)
            cmd.Parameters.Add("@emp_id", mymodule.login_emp_id)
            cmd.Parameters.Add("@status", Status)
            cmd.Parameters.Add("@supplier_id", cmb_supplier.SelectedValue)
            cmd.Parameters.Add("@inventory_master_id", cmb_warehouse.SelectedValue)
            cmd.Parameters.Add("@supp_ref", txt_supp_ref.Text)
            ' The document-level discount is sent as the text typed in the box, and the totals
            ' statement below adds it to net_buy_price.
            cmd.Parameters.Add("@total_discount", txt_tot_disc_amt.Text)
            cmd.ExecuteNonQuery()
            ' ..........................................
            doc_ref = IsNull(cmd.Parameters("@doc_ref").Value, "")
            doc_id = IsNull(cmd.Parameters("@doc_id").Value, "")
            ' An empty returned reference means no document reference was produced. The Sub exits
            ' before commit, and Finally disposes the uncommitted transaction, which rolls back
            ' the header write.
            If doc_ref = "" Then
                MsgBox("Please,configure branch document referance")
                Exit Sub
            End If
            ' ..............(delete purchase_detailss ).....................
            delete_purchase_details(cmd, doc_ref)
            ' .....................(add purchase_detailss ).................
            For Each dr As DataRow In dst_doc.Tables("details").Rows
                ' Each row also adds its quantity into inv_item_on_hand inside
                ' update_purchase_details.
                update_purchase_details(cmd, dr, doc_id, doc_ref)
            Next
            ' ..........................................
            cmd.Parameters.Clear()
            cmd.CommandType = CommandType.Text
            ' total_buy_price is the sum of line net_price, total_line_discount is the sum of
            ' line_discount, and net_buy_price is total_buy_price plus the header's
            ' total_discount. For example, lines of 100 and 50 with total_discount 5 give 150 and
            ' 155. With no lines SUM yields NULL, so all three totals become NULL.
            cmd.CommandText = "update purchase_header set   net_buy_price=((select sum(isnull(net_price,0)) from purchase_details where doc_ref =@doc_ref) + isnull(purchase_header.total_discount,0) ),total_buy_price=(select sum(isnull(net_price,0)) from purchase_details where doc_ref =@doc_ref) ,  total_line_discount=(select sum(isnull(line_discount,0)) from purchase_details where doc_ref =@doc_ref)    where doc_ref =@doc_ref"

            cmd.Parameters.Add("@doc_ref", doc_ref)
            cmd.ExecuteNonQuery()
            ' Only a posted document runs the stock step. It gets the same command, so it runs
            ' inside myTrans.
            If Status = "p" Then
                update_grn_stock(doc_ref, cmb_branch_master.SelectedValue, cmd)
            End If
            ' ...................................
            myTrans.Commit()
            ' Print message..........................
            Me.txt_doc_ref.Text = doc_ref
            ' Reloading puts the stored keys into dst_doc and marks every line "old".
            select_grn(Me.txt_doc_ref.Text)
            If new_rec Then
                MsgBox("Successfully Create New Goods Reeceipt Note")
            Else
                MsgBox("Successfully Update Current Goods Reeceipt Note")
            End If

        Catch ex As Exception
            ' Disposing the uncommitted transaction rolls it back. Connect is then replaced so
            ' later loads do not use a connection left with a finished transaction.
            Try
                myTrans.Dispose()
                Connect = conn.Get_Connection
                MsgBox(ex.Message)
            Catch ex2 As SqlException
                '  If an error occurred trying to roll back the insert due to 
                ' a lost connection, then send the user a warning that the 
                ' insert, if already committed, may not have been rolled back successfully.
                Connect = conn.Get_Connection
                If Not myTrans.Connection Is Nothing Then
                    Console.WriteLine("An exception of type " & ex2.GetType().ToString() & " was encountered while attempting to roll back the transaction.")
                End If
            End Try

            Console.WriteLine("An exception of type " & ex.GetType().ToString() & "was encountered while inserting the data.")
            Console.WriteLine("Neither record was written to database.")
        Finally
            ' Finally runs on success, on error and on the early Exit Sub. The transaction is
            ' disposed and a new connection is taken each time.
            myTrans.Dispose()
            Connect = conn.Get_Connection
        End Try
    End Sub
    Public Sub update_purchase_details(ByVal cmd As SqlClient.SqlCommand, ByVal dr As DataRow, ByVal doc_id As Integer, ByVal doc_ref As String)

        Try
            cmd.Parameters.Clear()
            cmd.CommandText = "update_grn_details"
            cmd.CommandType = CommandType.StoredProcedure

            If dr("status") = "new" Then
                cmd.Parameters.Add("@tran_id", 0)
            Else
                cmd.Parameters.Add("@tran_id", 0)
            End If

            cmd.Parameters.Add("@doc_id", doc_id)
            cmd.Parameters.Add("@document_type_id", document_type_id)
            cmd.Parameters.Add("@doc_ref", doc_ref)
            cmd.Parameters.Add("@item_master_id", dr("item_master_id"))
            cmd.Parameters.Add("@barcode_master_id", dr("barcode_master_id"))
            cmd.Parameters.Add("@barcode", dr("barcode"))
            cmd.Parameters.Add("@unit_master_id", dr("unit_master_id"))
            cmd.Parameters.Add("@factor", dr("factor"))
            cmd.Parameters.Add("@buy_price", dr("buy_price"))
            cmd.Parameters.Add("@qty", dr("qty"))
            cmd.Parameters.Add("@net_price", dr("net_price"))
            cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
            cmd.Parameters.Add("@inventory_master_id", cmb_warehouse.SelectedValue)
            cmd.Parameters.Add("@line_discount", dr("line_discount"))
            cmd.Parameters.Add("@actual_price", dr("actual_price"))


            cmd.ExecuteNonQuery()


            ' The batch counts on-hand rows for this company, branch, warehouse, item and barcode.
            ' With no row it inserts one whose pos_order_qty is this line's qty. Otherwise it adds
            ' qty to pos_order_qty, treating NULL as 0, and replaces pos_order_cost with the buy
            ' price. For example, a stored pos_order_qty of 4 plus a line qty of 6 gives 10.
            Dim update_on_hand As String

            Update_on_hand = "declare @counter int  ; set @counter = (select count(*) from inv_item_on_hand where company_master_id=@company_master_id and branch_master_id=@branch_master_id and item_master_id=@item_master_id and inventory_master_id=@inventory_master_id and barcode_master_id=@barcode_master_id) ;"

            Update_on_hand = Update_on_hand + "if @counter = 0 begin "
            Update_on_hand = Update_on_hand + "insert into inv_item_on_hand (branch_master_id, company_master_id, inventory_master_id, item_master_id, pos_order_qty, pos_order_cost,barcode_master_id) values (@branch_master_id, @company_master_id, @inventory_master_id, @item_master_id, @qty, @order_cost,@barcode_master_id) ;"
            Update_on_hand = Update_on_hand + " end "

            Update_on_hand = Update_on_hand + "if @counter > 0 begin "
            Update_on_hand = Update_on_hand + " update inv_item_on_hand set pos_order_qty=isnull(pos_order_qty,0) + @qty ,pos_order_cost=@order_cost where company_master_id=@company_master_id and branch_master_id=@branch_master_id and item_master_id=@item_master_id and inventory_master_id=@inventory_master_id and barcode_master_id=@barcode_master_id;"
            Update_on_hand = Update_on_hand + " end "

            ' The procedure's parameters are cleared before the text batch runs, because some
            ' names repeat and the procedure-only ones are not declared in the batch.
            cmd.Parameters.Clear()
            cmd.CommandText = Update_on_hand
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
            cmd.Parameters.Add("@inventory_master_id", cmb_warehouse.SelectedValue)
            cmd.Parameters.Add("@item_master_id", dr("item_master_id"))
            cmd.Parameters.Add("@barcode_master_id", dr("barcode_master_id"))
            cmd.Parameters.Add("@qty", dr("qty"))
            cmd.Parameters.Add("@order_cost", dr("buy_price"))
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            ' A failure rolls back myTrans, the transaction opened by update_grn, and then shows
            ' the error.
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    Public Function get_purchase_details_tran_id_array() As String

        For Each dr As DataRow In dst_doc.Tables("details").Rows
            If dr("status") = "old" Then
                If IsNothing(get_purchase_details_tran_id_array) Then
                    get_purchase_details_tran_id_array = dr("tran_id")
                Else
                    get_purchase_details_tran_id_array = get_purchase_details_tran_id_array & "," & dr("tran_id")
                End If
            End If
        Next
    End Function
    ''' <summary>
    ''' Removes every stored detail line carrying this reference, on the shared command inside
    ''' update_grn's transaction.
    ''' </summary>
    Public Sub delete_purchase_details(ByVal cmd As SqlClient.SqlCommand, ByVal docref As String)

        Try
            cmd.Parameters.Clear()
            cmd.CommandType = CommandType.Text
            cmd.CommandText = "delete purchase_details where  doc_ref=@doc_ref;"
            cmd.Parameters.Add("@doc_ref", docref)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the form to an empty open document. select_grn("") must run before the column lines
    ''' below, because it creates the empty "details" table and with it the grid columns those lines
    ''' touch. The supplier is cleared with 0, and the branch goes back to the logged-in branch.
    ''' </summary>
    Public Sub clear_document()
        btn_post.Enabled = True
        btn_update_record.Enabled = True
        Status = "o"
        dst_doc = New DataSet
        txt_doc_ref.Text = ""
        txt_description.Text = ""
        ' ...........................
        select_grn("")
        cmb_branch_master.SelectedValue = 0
        cmb_warehouse.SelectedValue = 0
        cmb_branch_master.SelectedValue = mymodule.branch_master_id
        cmb_supplier.SelectedValue = 0
        dg_grn_details.Columns("qty").ReadOnly = False
        dg_grn_details.Columns("factor").ReadOnly = False
        dg_grn_details.Columns("buy_price").ReadOnly = False
        btn_sub_delete.Enabled = True
        btn_sub_add.Enabled = True
        cmb_supplier.Enabled = True
        dt_doc_date.Enabled = True


        ' This overrides the enable at the top, so only employees holding the
        ' Allow_Post_To_Account privilege keep the post button active.
        btn_post.Enabled = get_emp_privilage(Privilage_parameters.Allow_Post_To_Account, Nothing)(0).Item("sys_privilage_value")
        ' ..........................................
        update_grid()
    End Sub
    ''' <summary>
    ''' Branch and warehouse are locked once any line exists, because every line is written and
    ''' counted against the header's branch and warehouse. They are unlocked again when the last
    ''' line is removed.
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
    ''' Loads the document with this reference into a new dst_doc and configures the grid. An empty
    ''' or unknown reference leaves header and lines empty but still creates every table and column,
    ''' which clear_document relies on.
    ''' </summary>
    Public Sub select_grn(ByVal doc_ref As String)
        Try

            dst_doc = New DataSet
            Dim sel_str As String
            ' The batch returns three result sets: the header with its source document's type, the
            ' lines joined to item and unit names, and every unit.
            sel_str = "select *,(select document_type_id from purchase_header purchase_header_2 where purchase_header_2.doc_ref=purchase_header.from_doc_ref)   as [from_doc_type]  from purchase_header where doc_ref=@doc_ref ;"

            ' price_per_unit starts at 0 and is filled by update_price_row. The constant 'old'
            ' marks loaded lines, against "new" for lines added here.
            sel_str = sel_str + "SELECT    convert(decimal(18,3),0) as price_per_unit,    dbo.inv_item_master.item_master_en_name, dbo.inv_item_master.item_master_ar_name, dbo.inv_unit_master.unit_master_en_name, dbo.inv_unit_master.unit_master_ar_name, dbo.purchase_details.qty,  " &
                               "                         dbo.purchase_details.act_qty, dbo.purchase_details.factor, dbo.purchase_details.buy_price, dbo.purchase_details.from_tran_id, dbo.purchase_details.item_master_id, dbo.purchase_details.barcode_master_id,  " &
                               "                         dbo.purchase_details.unit_master_id, 'old' AS status, dbo.purchase_details.tran_id, dbo.purchase_details.barcode, dbo.purchase_details.net_price, dbo.purchase_details.line_discount,  " &
                               "                         dbo.purchase_details.actual_price, dbo.purchase_details.basic_unit_master_id FROM            dbo.inv_item_master INNER JOIN " &
                               "                         dbo.purchase_details ON dbo.inv_item_master.item_master_id = dbo.purchase_details.item_master_id INNER JOIN " &
                               "                         dbo.inv_unit_master ON dbo.purchase_details.unit_master_id = dbo.inv_unit_master.unit_master_id WHERE        (dbo.purchase_details.doc_ref = @doc_ref) ; "

            sel_str = sel_str + "select * FROM inv_unit_master ;"

            Dim cmd As New SqlClient.SqlCommand(sel_str, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@doc_ref", doc_ref)
            Dim dta As New SqlClient.SqlDataAdapter(cmd)
            ' Fill names the result sets load_purchase_header_grn, load_purchase_header_grn1 and
            ' load_purchase_header_grn2. The two lines below rename the second and third.
            dta.Fill(dst_doc, "load_purchase_header_grn")
            dst_doc.Tables(1).TableName = "details"
            dst_doc.Tables(2).TableName = "units"
            ' Controls are filled only when a header row exists, so an empty reference keeps
            ' whatever the controls already show.
            If dst_doc.Tables("load_purchase_header_grn").Rows.Count > 0 Then ' Get Main Record that Selected from Find Form
                With dst_doc.Tables(0).Rows(0)
                    txt_doc_ref.Text = IsNull(.Item("doc_ref"), "")
                    ' ......................
                    If IsDate(.Item("doc_date")) Then dt_doc_date.Value = .Item("doc_date")

                    txt_description.Text = IsNull(.Item("doc_description"), "")

                    from_doc_ref = IsNull(.Item("from_doc_ref"), Nothing)
                    from_doc_type = IsNull(.Item("from_doc_type"), 0)
                    cmb_supplier.SelectedValue = .Item("supplier_id")
                    ' A posted ("p") document disables the update button.
                    Status = .Item("status")
                    btn_update_record.Enabled = True
                    If Status = "p" Then
                        btn_update_record.Enabled = False
                    End If
                    txt_supp_ref.Text = IsNull(.Item("supp_ref"), "")
                    ' The branch is set before the warehouse because a change of branch reloads
                    ' the warehouse list through the branch handler, which would replace a
                    ' warehouse chosen earlier.
                    cmb_branch_master.SelectedValue = IsNull(.Item("branch_master_id"), "")
                    cmb_warehouse.SelectedValue = IsNull(.Item("inventory_master_id"), "")
                    txt_tot_disc_amt.Text = IsNull(.Item("total_discount"), 0)
                    txt_tot_line_disc_amt.Text = IsNull(.Item("total_line_discount"), 0)
                End With
                ' ................................
            End If
            dg_grn_details.DataSource = dst_doc
            dg_grn_details.DataMember = "details"
            '............."view columns ".....................
            For Each col As DataGridViewColumn In dg_grn_details.Columns

                col.Visible = False
                col.ReadOnly = True
            Next
            '................................................

            dg_grn_details.Columns("unit_master_en_name").Visible = True
            dg_grn_details.Columns("factor").Visible = True
            dg_grn_details.Columns("barcode").Visible = True
            dg_grn_details.Columns("qty").Visible = True
            dg_grn_details.Columns("qty").ReadOnly = False
            ' The light blue back colour marks the cells the user may edit.
            dg_grn_details.Columns("qty").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)

            dg_grn_details.Columns("factor").Visible = True
            dg_grn_details.Columns("factor").ReadOnly = False
            dg_grn_details.Columns("factor").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)

            dg_grn_details.Columns("net_price").Visible = True
            dg_grn_details.Columns("net_price").ReadOnly = False
            dg_grn_details.Columns("net_price").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)
            dg_grn_details.Columns("net_price").DefaultCellStyle.Format = mymodule.currency_format
            dg_grn_details.Columns("net_price").HeaderText = "Net Price"

            dg_grn_details.Columns("line_discount").Visible = True
            dg_grn_details.Columns("line_discount").ReadOnly = False
            dg_grn_details.Columns("line_discount").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)
            dg_grn_details.Columns("line_discount").DefaultCellStyle.Format = mymodule.currency_format
            dg_grn_details.Columns("line_discount").HeaderText = "Line Discount"

            dg_grn_details.Columns("buy_price").Visible = True
            dg_grn_details.Columns("buy_price").ReadOnly = False
            dg_grn_details.Columns("buy_price").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)
            dg_grn_details.Columns("buy_price").DefaultCellStyle.Format = "0.00000"
            dg_grn_details.Columns("buy_price").HeaderText = "Unit Price"

            ' The read-only Last Price is what update_price_row compares the computed unit price
            ' against.
            dg_grn_details.Columns("actual_price").Visible = True
            dg_grn_details.Columns("actual_price").ReadOnly = True
            dg_grn_details.Columns("actual_price").HeaderText = "Last Price"
            dg_grn_details.Columns("actual_price").DefaultCellStyle.Format = "0.00000"

            If mymodule.default_language_master_id = language_master.Arabic Then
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
            ' Unit names are shaded green. Double-clicking the English unit cell opens the unit
            ' picker.
            dg_grn_details.Columns("unit_master_ar_name").DefaultCellStyle.BackColor = Color.LimeGreen
            dg_grn_details.Columns("unit_master_en_name").DefaultCellStyle.BackColor = Color.LimeGreen
            ' Branch and warehouse are locked when lines exist, then totals and per-row unit
            ' prices are recomputed.
            update_header()
            update_grid()


            ' For a posted document, the allow_edit_after_post privilege decides whether cells,
            ' buttons, date and supplier are locked or left open.
            If Status = "p" Then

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
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Sums net_price and qty over all lines, counting NULL as 0, and refreshes each grid row's
    ''' unit price. For example, lines with net 20.5 and 10 and qty 2 and 3 show a total of 30.5 in
    ''' the currency format and a quantity of 5.
    ''' </summary>
    Public Sub update_grid()

        Dim total_amount As Decimal
        Dim total_qty As Decimal

        For Each dr As DataRow In dst_doc.Tables("details").Rows
            total_amount = total_amount + IsNull(dr("net_price"), 0) ' Total_amount for all column in all rows .
            total_qty = total_qty + IsNull(dr("qty"), 0)
        Next

        ' Total for every row 
        For Each dr As DataGridViewRow In dg_grn_details.Rows
            update_price_row(dr)
        Next
        txt_total_buy_price.Text = Format(total_amount, mymodule.currency_format)
        txt_total_qty.Text = total_qty

    End Sub

    ''' <summary>
    ''' Joins the loaded parameter values with commas, for example "4,9" for two rows. It returns ""
    ''' when nothing was loaded, and Nothing when the table has no rows.
    ''' </summary>
    Public Function get_specification_array() As String

        If dst_specific_array.Tables.Count = 0 Then
            Return ""
        End If
        Dim specification_str As String
        For Each dr As DataRow In dst_specific_array.Tables(0).Rows

            If IsNothing(specification_str) Then
                specification_str = dr("value")
            Else
                specification_str = specification_str & "," & dr("value")
            End If
        Next

        Return specification_str
    End Function

    ''' <summary>
    ''' Returns one more than the highest tran_id among the lines, so ids 2 and 5 give 6, and an
    ''' empty grid gives 1.
    ''' </summary>
    Public Function get_new_tran_id() As Integer
        For Each dr As DataRow In dst_doc.Tables("details").Rows
            If dr("tran_id") > get_new_tran_id Then
                get_new_tran_id = dr("tran_id")
            End If
        Next
        get_new_tran_id = get_new_tran_id + 1
    End Function
    ''' <summary>
    ''' Appends a line to "details" with item, unit, barcode, quantity, factor and status. buy_price
    ''' is set from its argument, while net_price, line_discount and actual_price are left empty.
    ''' AcceptChanges leaves the row unchanged, which does not matter because save rewrites every
    ''' line whatever its row state.
    ''' </summary>
    Public Sub Add_Item(ByVal item_master_en_name As String, ByVal item_master_ar_name As String, ByVal unit_master_en_name As String, ByVal unit_master_ar_name As String, ByVal barcode As String, ByVal qty As Decimal, ByVal tran_id As Integer, ByVal item_master_id As Integer, ByVal barcode_master_id As Integer, ByVal unit_master_id As Integer, ByVal buy_price As Decimal, ByVal factor As Decimal, ByVal from_tran_id As Integer, ByVal status As String, ByVal unit_name As String, ByVal avg_cost As Decimal)
        Dim rw As DataRow
        rw = dst_doc.Tables("details").Rows.Add
        rw("item_master_en_name") = item_master_en_name
        rw("item_master_ar_name") = item_master_ar_name
        rw("unit_master_en_name") = unit_master_en_name
        rw("unit_master_ar_name") = unit_master_ar_name
        rw("barcode") = barcode
        rw("qty") = qty
        rw("tran_id") = tran_id
        rw("item_master_id") = item_master_id
        rw("barcode_master_id") = barcode_master_id
        rw("unit_master_id") = unit_master_id
        rw("buy_price") = buy_price

        rw("factor") = factor
        rw("status") = status
        rw("from_tran_id") = from_tran_id
        dst_doc.AcceptChanges()
    End Sub
    ''' <summary>
    ''' Needs a warehouse first. The picker receives the branch, the warehouse and a copy of the
    ''' warehouse table. On OK with a selection, quantity and factor come from the picker's text
    ''' boxes, buy_price starts at 0, status is "new", and tran_id comes from get_new_tran_id.
    ''' </summary>
    Private Sub btn_sub_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_sub_add.Click
        If cmb_warehouse.SelectedValue <= 0 Then
            MsgBox("Please select warehouse first!")
            Exit Sub
        End If
        Dim frm As New frm_select_item_modifier
        frm.branch_master_id = cmb_branch_master.SelectedValue
        frm.inventory_master_id = cmb_warehouse.SelectedValue
        frm.dst_inventory = New DataSet()
        frm.dst_inventory.Tables.Add(cmb_warehouse.DataSource.copy)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Not IsNothing(frm.selected_record) Then
                Dim tran_id As Integer = get_new_tran_id()

                Dim avg_cost As Decimal = IsNull(frm.selected_record.Cells("avg_cost").Value, 0)

                Add_Item(frm.selected_record.Cells("item_master_en_name").Value, IsNull(frm.selected_record.Cells("item_master_ar_name").Value, ""), frm.cmb_unit_master.SelectedItem.row("unit_master_en_name"), frm.cmb_unit_master.SelectedItem.row("unit_master_ar_name"), IsNull(frm.selected_record.Cells("barcode").Value, ""), frm.txt_qty.Text, tran_id, IsNull(frm.selected_record.Cells("item_master_id").Value, ""), IsNull(frm.selected_record.Cells("barcode_master_id").Value, 0), frm.cmb_unit_master.SelectedValue, 0D, frm.txt_factor.Text, 0, "new", frm.selected_record.Cells("unit_master_en_name").Value, avg_cost)

                dst_doc.AcceptChanges()
                dg_grn_details.Refresh()
                ' The new line is the last grid row, so the grid scrolls to its qty cell and
                ' starts editing there.
                dg_grn_details.FirstDisplayedCell = dg_grn_details.Rows(dg_grn_details.Rows.Count - 1).Cells("qty")
                dg_grn_details.BeginEdit(False)
                update_grid()
                update_header()
                dg_grn_details.Focus()
            End If
        End If
    End Sub

    Private Sub btn_sub_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_sub_delete.Click
        ' With no current row there is nothing to remove.
        If IsNothing(dg_grn_details.CurrentRow) Then Exit Sub
        If MsgBox("Are you sure you want to remove selected item from Current GRN ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' The bound row's DataRow is deleted (Mono's grid, told to remove the row, drops only
            ' its own); the current cell is let go first, so the edit Add opened is not written
            ' into the next line. The stored line disappears on the next save, because all lines
            ' are rewritten then.
            Dim removed_row = dg_grn_details.CurrentRow.DataBoundItem
            dg_grn_details.CurrentCell = Nothing
            removed_row.Delete()
            dst_doc.AcceptChanges()
            dg_grn_details.Refresh()
            update_grid()
            update_header()
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Needs a supplier, then asks for confirmation and saves through update_grn. It returns False
    ''' only when no supplier is chosen, so callers go on when the user answers No or when the save
    ''' fails.
    ''' </summary>
    Public Function save() As Boolean
        If cmb_supplier.SelectedValue = 0 Then
            MsgBox("Please ,select supplier !")
            cmb_supplier.Focus()
            save = False
            Exit Function
        End If
        If MsgBox("Are you sure you want to save ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            update_grid()
            update_grn()
            select_grn(Me.txt_doc_ref.Text)

        End If
        save = True
    End Function
    Private Sub btn_update_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        save()
    End Sub
    Private Sub btn_clear_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If IsNothing(dst_doc) = False Then
            If dst_doc.Tables("details").Rows.Count > 0 Then
                If MsgBox("Are you sure you want to generate new document ?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
                clear_document()
            Else
                clear_document()
            End If
        Else
            clear_document()
        End If
    End Sub
    ''' <summary>
    ''' Computes price_per_unit as net_price divided by qty times factor. For example, net 120, qty
    ''' 2 and factor 12 give 5. It then colours the cell by how far that price is above the last
    ''' price. A row whose net_price is 0 or empty keeps its earlier value and colour.
    ''' </summary>
    Public Sub update_price_row(ByVal dr As DataGridViewRow)
        Dim total_row_price As Decimal
        Dim total_line_disc_price As Decimal

        If IsNull(dr.Cells("net_price").Value, 0) = 0 Then
            Exit Sub
        End If
        If (IsNull(dr.Cells("qty").Value, 0) * (IsNull(dr.Cells("factor").Value, 0))) > 0 Then
            If IsNull(dr.Cells("qty").Value * dr.Cells("factor").Value, 0) > 0 Then

                dr.Cells("price_per_unit").Value = IsNull(dr.Cells("net_price").Value, 0) / (dr.Cells("qty").Value * dr.Cells("factor").Value)
            Else
                dr.Cells("price_per_unit").Value = 0
            End If
        Else
            dr.Cells("price_per_unit").Value = 0

            ' When qty times factor is not above 0, the second computation is skipped and the
            ' price stays 0.
            GoTo end_price_check
        End If

        If IsNull(dr.Cells("net_price").Value, 0) > 0 Then
            If IsNull(dr.Cells("qty").Value * dr.Cells("factor").Value, 0) > 0 Then

                dr.Cells("price_per_unit").Value = IsNull(dr.Cells("net_price").Value, 0) / (dr.Cells("qty").Value * dr.Cells("factor").Value)
            Else
                dr.Cells("price_per_unit").Value = 0
            End If
        Else
            dr.Cells("price_per_unit").Value = 0

        End If
' The change is measured as a percentage of the last price. For example, last 4.5 and new 5 give
' about 11.1%, which is shown red, while 4.9 gives about 8.9% and stays white. A price below the
' last price gives a negative change and is shown white.
end_price_check:
        If IsNull(dr.Cells("price_per_unit").Value, 0) > 0 And IsNull(dr.Cells("actual_price").Value, 0) > 0 Then
            Dim val1 As Decimal
            val1 = IsNull(dr.Cells("price_per_unit").Value, 0) - IsNull(dr.Cells("actual_price").Value, "")
            If IsNull(dr.Cells("actual_price").Value, 0) > 0 Then
                If ((val1 / dr.Cells("actual_price").Value) * 100) > 10 Then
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
    ''' Keeps unit price and net price in step after an edit. A new net_price or qty sets buy_price
    ''' to net_price divided by qty when qty is above 0. A new buy_price sets net_price to buy_price
    ''' times qty minus line_discount, so 2.5 times 4 minus 1 gives 9. Totals are refreshed even
    ''' when the calculation throws.
    ''' </summary>
    Private Sub dg_lpo_details_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg_grn_details.CellEndEdit
        Try

            Select Case dg_grn_details.Columns(e.ColumnIndex).Name
                Case "net_price"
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
            MsgBox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the same goods receipt report as ToolStripButton8_Click, on a connection separate
    ''' from Connect.
    ''' </summary>
    Private Sub btn_find_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            Dim conn_rprt As SqlClient.SqlConnection = conn.Get_Connection()
            Dim sel_qry As String

            sel_qry = "SELECT        dbo.purchase_header.doc_id, dbo.purchase_header.doc_ref, dbo.purchase_header.doc_date, dbo.pu_supplier_master.supplier_name_en, dbo.purchase_header.net_buy_price,  " &
                      "                         dbo.purchase_header.total_buy_price, dbo.purchase_header.total_line_discount, dbo.purchase_header.total_discount, dbo.purchase_details.tran_id, dbo.purchase_details.qty, dbo.purchase_details.buy_price,  " &
                      "                         dbo.purchase_details.net_price, dbo.purchase_details.factor, dbo.inv_item_master.item_master_en_name, dbo.sys_company_master.company_master_en_name,  " &
                      "                         dbo.sys_branch_master.branch_master_en_name, dbo.purchase_header.doc_description, dbo.purchase_details.item_master_id, dbo.purchase_details.barcode_master_id, dbo.purchase_details.barcode,  " &
                      "                         dbo.purchase_details.unit_master_id, dbo.inv_unit_master.unit_master_en_name, dbo.inventory_master.inventory_master_name, dbo.purchase_header.inventory_master_id, dbo.purchase_header.status,  " &
                      "                           inv_unit_master_1.unit_master_en_name AS basic_unit, dbo.hr_employee_master.emp_name, dbo.purchase_header.supp_ref, dbo.purchase_header.supplier_id FROM            dbo.inv_item_master INNER JOIN " &
                        "                         dbo.purchase_details ON dbo.inv_item_master.item_master_id = dbo.purchase_details.item_master_id INNER JOIN  " &
                            "                         dbo.purchase_header ON dbo.purchase_details.doc_id = dbo.purchase_header.doc_id AND dbo.purchase_details.doc_ref = dbo.purchase_header.doc_ref INNER JOIN  " &
                                "                         dbo.pu_supplier_master ON dbo.purchase_header.supplier_id = dbo.pu_supplier_master.supplier_id INNER JOIN  " &
                                    "                         dbo.sys_branch_master ON dbo.purchase_header.branch_master_id = dbo.sys_branch_master.branch_master_id INNER JOIN  " &
                                        "                         dbo.sys_company_master ON dbo.sys_branch_master.company_master_id = dbo.sys_company_master.company_master_id INNER JOIN  " &
                                            "                         dbo.inv_unit_master ON dbo.purchase_details.unit_master_id = dbo.inv_unit_master.unit_master_id INNER JOIN  " &
                                                "                         dbo.inventory_master ON dbo.purchase_header.branch_master_id = dbo.inventory_master.branch_master_id AND  " &
                                                    "                          dbo.purchase_header.inventory_master_id = dbo.inventory_master.inventory_master_id INNER JOIN  " &
                                                        "                         dbo.inv_unit_master AS inv_unit_master_1 ON dbo.inv_item_master.unit_master_id = inv_unit_master_1.unit_master_id INNER JOIN  " &
                                                            "                         dbo.hr_employee_master ON dbo.purchase_header.emp_id = dbo.hr_employee_master.emp_id  where (purchase_header.document_type_id = " & document_type_id & " ) "

            ' With an empty reference box the parameter is "0", so only a document whose reference
            ' is "0" matches. The parameter is never NULL here, so the ISNULL branch that returns
            ' all documents is not taken.
            sel_qry = sel_qry + " and (purchase_header.doc_ref = isnull(@doc_ref,purchase_header.doc_ref))"


            Dim cmd_rprt As New SqlCommand(sel_qry, conn_rprt)
            cmd_rprt.CommandType = CommandType.Text

            If txt_doc_ref.Text = "" Then
                cmd_rprt.Parameters.Add("@doc_ref", "0")
            Else
                cmd_rprt.Parameters.Add("@doc_ref", txt_doc_ref.Text)

            End If
            Dim dst_rprt As New DataSet
            Dim dta_rprt As New SqlDataAdapter(cmd_rprt)
            Dim rpt As New rpt_purchase_grn_report
            dta_rprt.Fill(dst_rprt, "goods_receipt_note_report")
            Dim frm As New frm_rpt_view
            rpt.SetDataSource(dst_rprt)
            frm.CrystalReportViewer1.ReportSource = rpt
            frm.Show()


        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the supplier combo to every supplier from the load_pu_supplier_master procedure,
    ''' showing the Arabic or English name by Selected_Language.
    ''' </summary>
    Public Sub load_supplier_master()

        Try

            Dim str_branch_master As String = "load_pu_supplier_master"
            Dim cmd_branch_master As New SqlClient.SqlCommand(str_branch_master, Connect)
            cmd_branch_master.CommandType = CommandType.StoredProcedure
            Dim dta_branch_master As New SqlClient.SqlDataAdapter(cmd_branch_master)
            Dim dst_branch_master As New DataSet
            dta_branch_master.Fill(dst_branch_master, "load_pu_supplier_master")
            cmb_supplier.DataSource = dst_branch_master.Tables("load_pu_supplier_master")
            If Selected_Language = "arabic" Then
                cmb_supplier.DisplayMember = "supplier_name_ar"
            Else
                cmb_supplier.DisplayMember = "supplier_name_en"
            End If
            cmb_supplier.ValueMember = "supplier_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the supplier master form, then reloads the supplier list and restores the previous
    ''' selection. If nothing numeric was selected before, 0 is restored.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim last_selected_id As Integer
        If IsNumeric(cmb_supplier.SelectedValue) Then
            last_selected_id = cmb_supplier.SelectedValue
        End If
        Dim frm As New frm_pu_supplier_master
        frm.ShowDialog()
        load_supplier_master()
        cmb_supplier.SelectedValue = last_selected_id
    End Sub
    ''' <summary>
    ''' Opens a supplier search, where each "column:caption" entry names a result column and its
    ''' heading. On OK the list is reloaded so that a newly added supplier is present before it is
    ''' selected.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim frm As New pop_find
        frm.Find("select supplier_id,supplier_name_en,supplier_name_ar", "pu_supplier_master", "", "", 0, {"supplier_id:ID", "supplier_name_en:supplier Name", "supplier_name_ar:Other Name"})
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            load_supplier_master()
            cmb_supplier.SelectedValue = frm.DataGridRow.Cells("supplier_id").Value
        End If
    End Sub
    ''' <summary>
    ''' Warehouses reload only for a numeric branch value, which skips the events raised while the
    ''' branch list is still being bound.
    ''' </summary>
    Private Sub cmb_branch_master_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_branch_master.SelectedValueChanged
        If IsNumeric(cmb_branch_master.SelectedValue) Then
            load_warehouse()
        End If
    End Sub
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, Optional ByVal e As System.EventArgs = Nothing)
        Dim frm As New frm_find_purchase_doc
        frm.document_type_id = document_type_id
        frm.rd_post_doc.Visible = allow_edit_after_post
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            clear_document()
            Me.select_grn(frm.selected_record.Cells("doc_ref").Value)
        End If
    End Sub
    ''' <summary>
    ''' Asks the load_unit_item_factor procedure for the factor of this line's item and unit. It
    ''' writes 1 when no row comes back or the factor is NULL, then commits the grid edit into
    ''' dst_doc.
    ''' </summary>
    Public Sub load_unit_item_factor(ByVal dr As DataGridViewRow)
        Try

            Dim str_ As String = "load_unit_item_factor"
            Dim cmd As New SqlClient.SqlCommand(str_, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@item_master_id", dr.Cells("item_master_id").Value)
            cmd.Parameters.Add("@unit_master_id", dr.Cells("unit_master_id").Value)
            Dim dta As New SqlClient.SqlDataAdapter(cmd)
            Dim dst As New DataSet
            dta.Fill(dst, "load_unit_item_factor")
            If IsNothing(dst.Tables) = False Then
                If dst.Tables(0).Rows.Count > 0 Then
                    dr.Cells("factor").Value = IsNull(dst.Tables(0).Rows(0).Item("factor"), 1)
                Else
                    dr.Cells("factor").Value = 1
                End If
            Else
                dr.Cells("factor").Value = 1

            End If
            dg_grn_details.EndEdit()
            dst_doc.AcceptChanges()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' A posted document ignores the double-click unless allow_edit_after_post is set. Only the
    ''' English unit column of a data row reacts; RowIndex -1 is the header row.
    ''' </summary>
    Private Sub dg_grn_details_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg_grn_details.CellDoubleClick
        If Status = "p" Then
            If Not allow_edit_after_post Then Exit Sub
        End If
        If e.ColumnIndex = dg_grn_details.Columns("unit_master_en_name").Index And e.RowIndex >= 0 Then
            Dim pop As New pop_find
            pop.Find("select unit_master_id, unit_master_en_name", "inv_unit_master", "", "", 0, {"unit_master_en_name:Unit Name", "unit_master_id:ID"})
            Dim dr As DataGridViewRow = dg_grn_details.Rows(e.RowIndex)
            If pop.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The new unit id is written before load_unit_item_factor runs, because that
                ' procedure looks the factor up by this row's unit_master_id.
                dr.Cells("unit_master_id").Value = pop.DataGridRow.Cells("unit_master_id").Value
                dr.Cells("unit_master_en_name").Value = pop.DataGridRow.Cells("unit_master_en_name").Value

                load_unit_item_factor(dr)
                dg_grn_details.EndEdit()
                dst_doc.AcceptChanges()
                update_grid()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Status is set to "p" before save, so update_grn sends the posted status and runs the stock
    ''' step. The buttons are disabled only when save returns True.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, Optional ByVal e As System.EventArgs = Nothing)
        If MsgBox("Are you sure you want to post to account ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Status = "p"

            If save() Then
                btn_post.Enabled = False
                btn_update_record.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' The order matters. Branches (and through them warehouses) and suppliers must be bound before
    ''' clear_document sets their selections, and clear_document creates dst_doc, which every later
    ''' handler reads. The DesignMode guard keeps database calls out of the designer. Privileges are
    ''' taken from the first row get_emp_privilage returns.
    ''' </summary>
    Public Sub load_data()
        If Not Me.DesignMode Then
            load_branch_master()
            load_supplier_master()
            load_inventory_pramaters()
            clear_document()
            btn_post.Enabled = get_emp_privilage(Privilage_parameters.Allow_Post_To_Account, Nothing)(0).Item("sys_privilage_value")
            allow_edit_before_post = IsNull(CBool(get_emp_privilage(Privilage_parameters.Allow_Edit_GRN_Before_Post, Nothing)(0).Item("sys_privilage_value")), False)
            btn_transfere.Enabled = IsNull(get_emp_privilage(Privilage_parameters.Allow_Transfere_GRN, Nothing)(0).Item("sys_privilage_value"), 0)
            allow_edit_after_post = IsNull(get_emp_privilage(Privilage_parameters.Allow_Edit_GRN_After_Post, Nothing)(0).Item("sys_privilage_value"), False)
        End If
    End Sub
    ''' <summary>
    ''' Payment methods are bound after the document is ready.
    ''' </summary>
    Private Sub frm_pos_expenses_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        load_data()
        load_branch_payment_method()
    End Sub

    ''' <summary>
    ''' Saves, asks for a target branch and warehouse, then opens a transfer form from the logged-in
    ''' branch to that target. Each line is copied as "new", with buy price 0 and the average cost
    ''' the transfer form reports for that item at the target.
    ''' </summary>
    Private Sub btn_transfere_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If save() Then
            Dim frm As New frm_select_branch
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim frm_inv As New frm_inv_transfer
                frm_inv.Show()
                frm_inv.cmb_branch_master.SelectedValue = mymodule.branch_master_id
                frm_inv.cmb_to_branch.SelectedValue = frm.cmb_branch_master.SelectedValue
                frm_inv.cmb_to_warehouse.SelectedValue = frm.cmb_warehouse.SelectedValue
                For Each dr As DataRow In dst_doc.Tables("details").Rows
                    Dim tran_id As Integer = get_new_tran_id()
                    Dim avg_cost As Decimal = frm_inv.get_item_avg_cost(dr.Item("item_master_id"), frm.cmb_branch_master.SelectedValue, frm.cmb_warehouse.SelectedValue)
                    frm_inv.Add_Item(dr.Item("item_master_en_name"), dr.Item("item_master_ar_name"), dr.Item("unit_master_en_name"), dr.Item("unit_master_ar_name"), dr.Item("barcode"), dr.Item("qty"), tran_id, dr.Item("item_master_id"), dr.Item("barcode_master_id"), dr.Item("unit_master_id"), 0D, dr.Item("factor"), dr.Item("from_tran_id"), "new", avg_cost, "")
                Next
            End If
        End If
    End Sub

    Private Sub dg_grn_details_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg_grn_details.CellContentClick

    End Sub

    Private Sub ToolStripButton2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts a new document. Confirmation is asked only when the current one has lines.
    ''' </summary>
    Private Sub ToolStripButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        If IsNothing(dst_doc) = False Then
            If dst_doc.Tables("details").Rows.Count > 0 Then
                If MsgBox("Are you sure you want to generate new document ?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
                clear_document()
            Else
                clear_document()
            End If
        Else
            clear_document()
        End If
    End Sub

    ''' <summary>
    ''' The status dialog picks the status the document is saved with, and that status decides in
    ''' update_grn whether the stock step runs.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_update_record.Click
        Dim dlg As New frm_docstatus
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then

            Status = dlg.Status
            save()
        End If
    End Sub
    Private Sub btn_delete_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the find dialog for this document type, showing the posted option only with
    ''' allow_edit_after_post. The chosen document is loaded after clearing the form, so controls
    ''' not covered by its header start from the reset state.
    ''' </summary>
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        Dim frm As New frm_find_purchase_doc
        frm.document_type_id = document_type_id
        frm.rd_post_doc.Visible = allow_edit_after_post
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            clear_document()
            Me.select_grn(frm.selected_record.Cells("doc_ref").Value)
        End If
    End Sub

    ''' <summary>
    ''' Fills the report's goods_receipt_note_report table with one row per line of the current
    ''' reference. Inner joins leave out lines whose supplier, branch, company, unit, warehouse,
    ''' base unit or employee row is missing. The report is shown in a separate viewer form.
    ''' </summary>
    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        Try

            Dim conn_rprt As SqlClient.SqlConnection = conn.Get_Connection()
            Dim sel_qry As String

            sel_qry = "SELECT        dbo.purchase_header.doc_id, dbo.purchase_header.doc_ref, dbo.purchase_header.doc_date, dbo.pu_supplier_master.supplier_name_en, dbo.purchase_header.net_buy_price,  " &
                      "                         dbo.purchase_header.total_buy_price, dbo.purchase_header.total_line_discount, dbo.purchase_header.total_discount, dbo.purchase_details.tran_id, dbo.purchase_details.qty, dbo.purchase_details.buy_price,  " &
                      "                         dbo.purchase_details.net_price, dbo.purchase_details.factor, dbo.inv_item_master.item_master_en_name, dbo.sys_company_master.company_master_en_name,  " &
                      "                         dbo.sys_branch_master.branch_master_en_name, dbo.purchase_header.doc_description, dbo.purchase_details.item_master_id, dbo.purchase_details.barcode_master_id, dbo.purchase_details.barcode,  " &
                      "                         dbo.purchase_details.unit_master_id, dbo.inv_unit_master.unit_master_en_name, dbo.inventory_master.inventory_master_name, dbo.purchase_header.inventory_master_id, dbo.purchase_header.status,  " &
                      "                           inv_unit_master_1.unit_master_en_name AS basic_unit, dbo.hr_employee_master.emp_name, dbo.purchase_header.supp_ref, dbo.purchase_header.supplier_id FROM            dbo.inv_item_master INNER JOIN " &
                        "                         dbo.purchase_details ON dbo.inv_item_master.item_master_id = dbo.purchase_details.item_master_id INNER JOIN  " &
                            "                         dbo.purchase_header ON dbo.purchase_details.doc_id = dbo.purchase_header.doc_id AND dbo.purchase_details.doc_ref = dbo.purchase_header.doc_ref INNER JOIN  " &
                                "                         dbo.pu_supplier_master ON dbo.purchase_header.supplier_id = dbo.pu_supplier_master.supplier_id INNER JOIN  " &
                                    "                         dbo.sys_branch_master ON dbo.purchase_header.branch_master_id = dbo.sys_branch_master.branch_master_id INNER JOIN  " &
                                        "                         dbo.sys_company_master ON dbo.sys_branch_master.company_master_id = dbo.sys_company_master.company_master_id INNER JOIN  " &
                                            "                         dbo.inv_unit_master ON dbo.purchase_details.unit_master_id = dbo.inv_unit_master.unit_master_id INNER JOIN  " &
                                                "                         dbo.inventory_master ON dbo.purchase_header.branch_master_id = dbo.inventory_master.branch_master_id AND  " &
                                                    "                          dbo.purchase_header.inventory_master_id = dbo.inventory_master.inventory_master_id INNER JOIN  " &
                                                        "                         dbo.inv_unit_master AS inv_unit_master_1 ON dbo.inv_item_master.unit_master_id = inv_unit_master_1.unit_master_id INNER JOIN  " &
                                                            "                         dbo.hr_employee_master ON dbo.purchase_header.emp_id = dbo.hr_employee_master.emp_id  where (purchase_header.document_type_id = " & document_type_id & " ) "

            sel_qry = sel_qry + " and (purchase_header.doc_ref = isnull(@doc_ref,purchase_header.doc_ref))"


            Dim cmd_rprt As New SqlCommand(sel_qry, conn_rprt)
            cmd_rprt.CommandType = CommandType.Text

            If txt_doc_ref.Text = "" Then
                cmd_rprt.Parameters.Add("@doc_ref", "0")
            Else
                cmd_rprt.Parameters.Add("@doc_ref", txt_doc_ref.Text)

            End If
            Dim dst_rprt As New DataSet
            Dim dta_rprt As New SqlDataAdapter(cmd_rprt)
            Dim rpt As New rpt_purchase_grn_report
            dta_rprt.Fill(dst_rprt, "goods_receipt_note_report")
            Dim frm As New frm_rpt_view
            rpt.SetDataSource(dst_rprt)
            frm.CrystalReportViewer1.ReportSource = rpt
            frm.Show()


        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        mymodule.Display_Desktop()
    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        code.Keyboard_Show()

    End Sub

    Private Sub btn_post_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_post.Click

    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click

    End Sub
End Class
