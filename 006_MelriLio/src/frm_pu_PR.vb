' Lets a user build, save, post and print a purchase request that is stored through the
' inventory-transfer tables under document type 1. Two branch and warehouse pairs frame the
' request. cmb_to_branch and cmb_to_warehouse become the header's branch_master_id and
' inventory_master_id, and cmb_branch_master and cmb_warehouse become its to_ columns. The whole
' document lives in the shared DataSet dst_doc: select_transfere_document refills its header,
' details and units tables and binds details to dg_grn_details, item dialogs append lines through
' Add_Item, and update_grid recomputes the totals. Saving runs update_pr, which inside one
' SqlTransaction held in myTrans writes the header, prunes removed lines and writes each line,
' then reloads the saved document. Branch parameters read by load_pramaters can fix either branch
' pair and lock its combo boxes.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Public Class frm_pu_PR
    ''' <summary>
    ''' Replaced by select_transfere_document and clear_document. Table 0 is the header, "details"
    ''' holds the lines bound to the grid, and "units" is the third result set of the header
    ''' procedure.
    ''' </summary>
    Public dst_doc As DataSet
    ''' <summary>
    ''' Set from the loaded header and sent back unchanged by update_pr; no control on this form
    ''' edits it.
    ''' </summary>
    Dim from_doc_ref As String
    ''' <summary>
    ''' Read from the loaded header with a default of 0; update_pr does not send it.
    ''' </summary>
    Dim from_doc_type As Integer
    Dim document_type_id As Integer = 1
    ''' <summary>
    ''' Opened in update_pr and also read by update_pr_details and delete_pr_details, which roll it
    ''' back on failure. Those helpers must only run while update_pr's transaction is open.
    ''' </summary>
    Dim myTrans As SqlTransaction
    Dim dst_parameter As DataSet = New DataSet
    ''' <summary>
    ''' Holds the parameter 34 rows loaded by load_inventory_pramaters; get_specification_array
    ''' joins them.
    ''' </summary>
    Dim dst_specific_array As DataSet
    Dim state As String
    ''' <summary>
    ''' Binds the supplying-branch combo from the load_sys_branch_master procedure for the current
    ''' company and shows Arabic or English names according to Selected_Language. Once a numeric
    ''' value is selected, the change handler loads warehouses and the requesting-branch list.
    ''' </summary>
    Sub load_branch_master()
        Try
            Dim str_query As String = "load_sys_branch_master"
            Dim cmd As New SqlClient.SqlCommand(str_query, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@company_master_id", company_master_id)
            Dim dap As New SqlDataAdapter(cmd)
            Dim dst As New DataSet
            dap.Fill(dst, "load_sys_branch_master")
            cmb_branch_master.DataSource = dst.Tables("load_sys_branch_master")
            If Selected_Language = "arabic" Then
                cmb_branch_master.DisplayMember = "branch_master_ar_name"
            Else
                cmb_branch_master.DisplayMember = "branch_master_en_name"
            End If
            cmb_branch_master.ValueMember = "branch_master_id"
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Sub load_warehouse()
        Try

            ' Lists the warehouses of the selected supplying branch. The constant on_hand and
            ' avg_cost columns are zero, and nothing on this form reads them from cmb_warehouse.
            ' The chosen value feeds the header query in select_transfere_document and the to_
            ' warehouse in update_pr.
            Dim str_query As String = "select * ,0.000 as on_hand,0 as avg_cost from inventory_master where branch_master_id=@branch_master_id and company_master_id=@company_master_id"
            Dim cmd As New SqlClient.SqlCommand(str_query, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
            Dim dap As New SqlDataAdapter(cmd)
            Dim dst As New DataSet
            dap.Fill(dst, "inventory_master")
            cmb_warehouse.DataSource = dst.Tables("inventory_master")
            cmb_warehouse.DisplayMember = "inventory_master_name"
            cmb_warehouse.ValueMember = "inventory_master_id"
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Sub load_to_branch_master()
        Try
            ' Binds every branch of the company, not only the selected supplying branch. Rebinding
            ' the combo drops its earlier selection, so load_pramaters has to apply parameter 36
            ' again after the supplying branch is set.
            Dim str_query As String = "select * from sys_branch_master where company_master_id=@company_master_id "
            Dim cmd As New SqlClient.SqlCommand(str_query, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@company_master_id", company_master_id)
            Dim dap As New SqlDataAdapter(cmd)
            Dim dst As New DataSet
            dap.Fill(dst, "load_sys_branch_master")
            cmb_to_branch.DataSource = dst.Tables("load_sys_branch_master")
            If Selected_Language = "arabic" Then
                cmb_to_branch.DisplayMember = "branch_master_ar_name"
            Else
                cmb_to_branch.DisplayMember = "branch_master_en_name"
            End If
            cmb_to_branch.ValueMember = "branch_master_id"
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Sub load_to_warehouse()
        Try

            ' Lists the warehouses of the requesting branch. Add_Item copies the chosen warehouse
            ' into each new line, and update_pr copies it into the header.
            Dim str_query As String = "select *  from inventory_master where branch_master_id=@branch_master_id and company_master_id=@company_master_id"
            Dim cmd As New SqlClient.SqlCommand(str_query, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@branch_master_id", cmb_to_branch.SelectedValue)
            Dim dap As New SqlDataAdapter(cmd)
            Dim dst As New DataSet
            dap.Fill(dst, "inventory_master")
            cmb_to_warehouse.DataSource = dst.Tables("inventory_master")
            cmb_to_warehouse.DisplayMember = "inventory_master_name"
            cmb_to_warehouse.ValueMember = "inventory_master_id"
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Sub update_pr()
        Try

            Dim new_document As Boolean = True
            ' An empty reference means the document was never saved. This flag only chooses the
            ' closing message.
            If txt_doc_ref.Text = "" Then
                new_document = True
            Else
                new_document = False
            End If
            Dim myCmd As SqlCommand
            SqlConnection.ClearAllPools()
            myCmd = Connect.CreateCommand()
            myCmd.CommandType = CommandType.StoredProcedure
            ' The transaction is kept in myTrans so the detail helpers can roll it back. Every
            ' statement below runs on myCmd, which the helpers reuse after clearing its
            ' parameters.
            myTrans = Connect.BeginTransaction()
            myCmd.Connection = Connect
            myCmd.Transaction = myTrans

            'Master
            Dim doc_id As Integer = 0
            Dim doc_ref As String = Nothing
            doc_ref = txt_doc_ref.Text
            ' A cleared form has no header row, so one is added only to record the chosen branches
            ' locally; doc_id stays 0 and doc_ref keeps the text box value. For a loaded header,
            ' the stored doc_id and doc_ref are used instead.
            If dst_doc.Tables(0).Rows.Count = 0 Then
                Dim master_dr As DataRow
                master_dr = dst_doc.Tables(0).Rows.Add
                ' The requesting pair goes into branch_master_id and inventory_master_id, and the
                ' supplying pair goes into the to_ columns, matching the parameters sent below.
                master_dr("branch_master_id") = cmb_to_branch.SelectedValue
                master_dr("inventory_master_id") = cmb_to_warehouse.SelectedValue
                master_dr("to_branch_master_id") = cmb_branch_master.SelectedValue
                master_dr("to_inventory_master_id") = cmb_warehouse.SelectedValue
                dst_doc.AcceptChanges()

            Else
                doc_id = IsNull(dst_doc.Tables(0).Rows(0).Item("doc_id"), 0)
                doc_ref = IsNull(dst_doc.Tables(0).Rows(0).Item("doc_ref"), "")
            End If
            myCmd.CommandType = CommandType.StoredProcedure
            myCmd.CommandText = "update_pr"
            ' @doc_ref and @doc_id are InputOutput. Both are read back after the call and used for
            ' every line, so whatever the procedure writes into them becomes the document's
            ' reference and id.
            myCmd.Parameters.Add("@doc_ref", SqlDbType.VarChar, 50).Direction = ParameterDirection.InputOutput
            myCmd.Parameters("@doc_ref").Value = doc_ref
            myCmd.Parameters.Add("@document_type_id", document_type_id)
            myCmd.Parameters.Add("@doc_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            myCmd.Parameters("@doc_id").Value = doc_id
            ' The date is sent as text formatted with date_frmt, not as a date value.
            myCmd.Parameters.Add("@doc_date", Format(dt_doc_date.Value, date_frmt))
            myCmd.Parameters.Add("@branch_master_id", cmb_to_branch.SelectedValue)
            myCmd.Parameters.Add("@inventory_master_id", cmb_to_warehouse.SelectedValue)
            myCmd.Parameters.Add("@from_doc_ref", from_doc_ref)
            myCmd.Parameters.Add("@doc_description", txt_description.Text)
            myCmd.Parameters.Add("@emp_id", login_emp_id)
            myCmd.Parameters.Add("@status", state)
            ' Supplier is always sent as 0 from this form.
            myCmd.Parameters.Add("@supplier_id", 0)


            myCmd.Parameters.Add("@to_branch_master_id", cmb_branch_master.SelectedValue)
            myCmd.Parameters.Add("@to_inventory_master_id", cmb_warehouse.SelectedValue)
            myCmd.ExecuteNonQuery()
            doc_ref = IsNull(myCmd.Parameters("@doc_ref").Value, "")
            doc_id = IsNull(myCmd.Parameters("@doc_id").Value, "")
            ' An empty returned reference stops the save. The message is shown, nothing is
            ' committed, and the Finally block disposes the open transaction, which rolls back the
            ' header call.
            If doc_ref = "" Then
                MsgBox("Please,configure branch document reference", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            'Delete Details
            delete_pr_details(myCmd, doc_ref)
            'Details
            For Each detail_dr As DataRow In dst_doc.Tables("details").Rows

                ' Lines are written in grid order after the prune. If any line fails, the helper
                ' rolls back and rethrows, which ends the loop before Commit.
                update_pr_details(myCmd, detail_dr, doc_id, doc_ref)
            Next
            ' Commit happens only after the header, the prune and every line have succeeded.
            ' Reloading by the returned reference then replaces dst_doc and the grid with what the
            ' header procedure now returns.
            myTrans.Commit()
            txt_doc_ref.Text = doc_ref
            select_transfere_document(txt_doc_ref.Text)

            If new_document = True Then
                MsgBox("Successfully Create New Purcahse Request Document", MsgBoxStyle.OkOnly)
            Else
                MsgBox("Successfully Updated Current Purcahse Request Document", MsgBoxStyle.OkOnly)
            End If

        Catch ex As Exception
            ' Header failures arrive here with the transaction still open; detail failures have
            ' already been rolled back by the helper. Disposing an uncommitted SqlTransaction
            ' rolls it back.
            Try
                myTrans.Dispose()
                MsgBox(ex.Message)
            Catch sqlex As SqlException
                ' Determine if the rollback failed just in case the error was caused by a deceased server or dropped connection.
                If Not (myTrans.Connection Is Nothing) Then
                    Console.WriteLine("An exception of type " + sqlex.GetType().ToString() + " was encountered while attempting to roll back the transaction.")

                End If
            End Try
            Console.WriteLine("An exception of type " + ex.GetType().ToString() _
                + "was encountered while inserting the data.")
            Console.WriteLine("Neither record was written to database.")

        Finally
            ' Runs on every exit path, including the early Exit Sub for a missing reference.
            myTrans.Dispose()
        End Try
    End Sub
    Public Sub update_pr_details(ByVal cmd As SqlClient.SqlCommand, ByVal dr As DataRow, ByVal doc_id As Integer, ByVal doc_ref As String)
        Try
            ' The command is shared with update_pr and the other helpers, so the previous call's
            ' parameters must be removed first.
            cmd.Parameters.Clear()
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "update_pr_details"
            ' Lines with status "new" send tran_id 0, so the local number given by get_new_tran_id
            ' is never sent. Every other status sends the row's own tran_id.
            If dr("status") = "new" Then
                cmd.Parameters.Add("@tran_id", 0)
            Else
                cmd.Parameters.Add("@tran_id", dr("tran_id"))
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
            cmd.Parameters.Add("@cost", dr("cost"))


            ' Branch and warehouse come from the line itself, which Add_Item filled from the
            ' requesting combos when the line was added. Changing the requesting branch later
            ' therefore does not move existing lines.
            cmd.Parameters.Add("@branch_master_id", dr("branch_master_id"))
            cmd.Parameters.Add("@inventory_master_id", dr("inventory_master_id"))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' Rolls back the shared transaction and rethrows, so update_pr stops its loop and
            ' skips Commit.
            myTrans.Rollback()
            MsgBox(ex)
            Throw

        End Try
    End Sub
    ''' <summary>
    ''' Joins with commas, in row order, the tran_id of each line whose status is "old"; "new" lines
    ''' are left out. For example, old 4, new 5 and old 7 give "4,7". With no old line the result is
    ''' Nothing.
    ''' </summary>
    Function get_purchase_details_tran_id_array() As String
        Dim str As String
        For Each dr As DataRow In dst_doc.Tables("details").Rows
            If dr("status") = "old" Then
                If IsNothing(str) Then
                    str = dr("tran_id")
                Else
                    str += "," & dr("tran_id")
                End If
            End If
        Next
        Return str
    End Function
    ''' <summary>
    ''' Deletes the stored lines of this document whose tran_id is no longer among the grid's "old"
    ''' lines, which are the lines removed with btn_sub_delete. The kept ids travel as one
    ''' comma-separated string, for example "4,7", which the query splits on ','.
    ''' </summary>
    Sub delete_pr_details(ByVal cmd As SqlClient.SqlCommand, ByVal docref As String)
        Try
            Dim str_purchase_details_tran_id_array As String = get_purchase_details_tran_id_array()
            cmd.Parameters.Clear()
            cmd.CommandType = CommandType.Text
            cmd.CommandText = "delete inv_transfere_details where tran_id not in (SELECT Value FROM dbo.Split(',', @purchase_details_tran_id_array)) and doc_ref=@doc_ref"
            cmd.Parameters.Add("@doc_ref", docref)
            ' With no "old" line there is no list, and the method returns before executing, so no
            ' stored line is deleted in that case.
            If IsNothing(str_purchase_details_tran_id_array) Then
                Exit Sub
            End If
            cmd.Parameters.Add("@purchase_details_tran_id_array", str_purchase_details_tran_id_array)
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            ' Follows the same rollback-and-rethrow rule as update_pr_details.
            myTrans.Rollback()
            MsgBox(ex)
            Throw

        End Try
    End Sub
    Sub clear_document()
        ' Resets to an empty new document. Loading with an empty reference rebuilds dst_doc's
        ' tables and grid columns, and a header row is applied only if the procedure returns one
        ' for that reference.
        state = "o"
        dst_doc = New DataSet

        'Master
        txt_doc_ref.Text = ""
        txt_description.Text = ""

        select_transfere_document("")
        update_grid()
        ' Runs twice because the first pass may select the supplying branch, whose change handler
        ' rebinds the requesting-branch list and loses the requesting branch just set. The second
        ' pass sets it again while the supplying branch no longer changes.
        load_pramaters()

        load_pramaters()
    End Sub
    Sub load_pramaters()
        Try
            dst_parameter = New DataSet
            ' Reads parameters 36 to 39 for the global branch_master_id into dst_parameter.
            ' Parameters 36 and 37 are applied here; ToolStripButton1_Click reads 38 and 39.
            Dim str_query As String = "select *  from sys_parameter_value where sys_parameter_id in(36,37,38,39) and branch_master_id=@branch_master_id"
            Dim cmd As New SqlClient.SqlCommand(str_query, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            Dim dap As New SqlDataAdapter(cmd)
            Dim dst As New DataSet
            dap.Fill(dst_parameter, "sys_parameter_value")
            cmd.Dispose()
            If dst_parameter.Tables.Count > 0 AndAlso dst_parameter.Tables(0).Rows.Count > 0 Then
                Dim TAB0() As DataRow
                TAB0 = dst_parameter.Tables(0).Select("sys_parameter_id=36")
                If TAB0.Length > 0 Then
                    ' A value above 0 fixes the requesting branch and locks both requesting
                    ' combos, and setting SelectedValue fires the handler that reloads its
                    ' warehouses. A row with 0 or less leaves the combos' enabled state as it was.
                    If TAB0(0).Item("value") > 0 Then
                        cmb_to_branch.SelectedValue = CInt(TAB0(0).Item("value"))
                        cmb_to_branch.Enabled = False
                        cmb_to_warehouse.Enabled = False
                    End If
                Else
                    ' With no row for parameter 36, the requesting pair is unlocked.
                    cmb_to_branch.Enabled = True
                    cmb_to_warehouse.Enabled = True
                End If
                Dim TAB1() As DataRow
                TAB1 = dst_parameter.Tables(0).Select("sys_parameter_id=37")
                ' Follows the same rule for parameter 37 and the supplying pair, except that a
                ' value of 0 or less also unlocks it. Selecting a different supplying branch
                ' rebinds the requesting-branch list through its change handler.
                If TAB1.Length > 0 AndAlso TAB1(0).Item("value") > 0 Then
                    cmb_branch_master.SelectedValue = CInt(TAB1(0).Item("value"))
                    cmb_branch_master.Enabled = False
                    cmb_warehouse.Enabled = False
                Else
                    cmb_branch_master.Enabled = True
                    cmb_warehouse.Enabled = True
                End If
            Else 'default if no pram set
                ' With no parameter rows at all, only the requesting pair is unlocked; the
                ' supplying pair keeps its current state.
                cmb_to_branch.Enabled = True
                cmb_to_warehouse.Enabled = True
            End If

        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Sub select_transfere_document(ByVal doc_ref As String)
        Try
            ' Loads one document by reference into a fresh dst_doc. The procedure must return at
            ' least three result sets, and the adapter names the extra ones with numeric suffixes.
            ' Tables 1 and 2 are therefore renamed to the names the rest of the form uses.
            dst_doc = New DataSet
            'Master
            Dim str_query As String = "load_inv_transfere_header"
            Dim cmd As New SqlClient.SqlCommand(str_query, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@doc_ref", doc_ref)
            ' The supplying warehouse and branch are sent with the reference, so both combos must
            ' be bound before the first call.
            cmd.Parameters.Add("@inventory_master_id", cmb_warehouse.SelectedValue)
            cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dst_doc, "load_inv_transfere_header")
            dst_doc.Tables(1).TableName = "details"
            dst_doc.Tables(2).TableName = "units"
            ' With no header row the controls keep their values and only the grid is rebound. This
            ' is how clear_document gets an empty line table.
            If dst_doc.Tables("load_inv_transfere_header").Rows.Count > 0 Then
                Dim master_dr As DataRow
                master_dr = dst_doc.Tables(0).Rows(0)
                txt_doc_ref.Text = IsNull(master_dr("doc_ref"), "")
                If IsDate(master_dr("doc_date")) Then
                    dt_doc_date.Value = master_dr("doc_date")
                End If

                txt_description.Text = IsNull(master_dr("doc_description"), "")
                from_doc_ref = IsNull(master_dr("from_doc_ref"), Nothing)
                from_doc_type = IsNull(master_dr("from_doc_type"), 0)
                ' Status defaults to "o" when the stored value is null and is sent back unchanged
                ' on the next save.
                state = IsNull(master_dr("status"), "o")
                If Not IsNothing(master_dr("branch_master_id")) Then
                    ' Each branch is set before its warehouse because a branch change reloads the
                    ' matching warehouse list through its handler.
                    cmb_to_branch.SelectedValue = master_dr("branch_master_id")
                    cmb_to_warehouse.SelectedValue = master_dr("inventory_master_id")
                End If
                If Not IsNothing(master_dr("to_branch_master_id")) Then
                    cmb_branch_master.SelectedValue = master_dr("to_branch_master_id")
                    cmb_warehouse.SelectedValue = master_dr("to_inventory_master_id")
                End If
            End If


            ' Binding to "details" generates columns from that table; each one is hidden and made
            ' read-only, and then only the columns below are shown. The details table must contain
            ' every column named here, or the exception ends in the message box.
            dg_grn_details.DataSource = dst_doc
            dg_grn_details.DataMember = "details"
            For Each col As DataGridViewColumn In dg_grn_details.Columns
                col.Visible = False
                col.ReadOnly = True
            Next
            ' factor and qty are the only editable columns, and the light blue back color marks
            ' them. Unit names share that color because they are changed by double-clicking.
            dg_grn_details.Columns("factor").Visible = True
            dg_grn_details.Columns("factor").ReadOnly = False
            dg_grn_details.Columns("factor").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)
            dg_grn_details.Columns("item_master_id").Visible = True
            dg_grn_details.Columns("qty").Visible = True
            dg_grn_details.Columns("qty").ReadOnly = False
            dg_grn_details.Columns("qty").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)
            dg_grn_details.Columns("basic_unit_name").Visible = True
            ' Only the current language's name columns are shown. The unit picker is tied to the
            ' English unit column, so it can only be opened while the English columns are
            ' displayed.
            If Selected_Language = "arabic" Then
                dg_grn_details.Columns("item_master_ar_name").Visible = True

                dg_grn_details.Columns("unit_master_ar_name").Visible = True
                dg_grn_details.Columns("unit_master_ar_name").ReadOnly = True
                dg_grn_details.Columns("unit_master_ar_name").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)


            Else
                dg_grn_details.Columns("item_master_en_name").Visible = True

                dg_grn_details.Columns("unit_master_en_name").Visible = True
                dg_grn_details.Columns("unit_master_en_name").ReadOnly = True
                dg_grn_details.Columns("unit_master_en_name").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)

            End If
            update_grid()

        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Sub update_grid()
        Try
            ' Recomputes the footer totals from every details row: the sum of buy_price × qty and
            ' the sum of qty, with IsNull defaults of 0. For example, lines (2.5, 4) and (0, 3)
            ' give 10 and 7. Lines added on this form carry buy_price 0, so only loaded lines
            ' affect the first total.
            Dim total_buy_price As Decimal
            Dim total_qty As Decimal
            For Each dr As DataRow In dst_doc.Tables("details").Rows
                total_buy_price += IsNull(dr("buy_price"), 0) * IsNull(dr("qty"), 0)
                total_qty += IsNull(dr("qty"), 0)
            Next
            txt_total_buy_price.Text = total_buy_price
            txt_total_qty.Text = total_qty
        Catch ex As Exception
            MsgBox(ex, )
        End Try
    End Sub
    Private Sub frm_pu_PR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Order matters here. The supplying-branch list is bound first, so its handler loads
        ' warehouses and the requesting-branch list that clear_document's query needs. The home
        ' branch is selected before parameters may override and lock the combos.
        If Not Me.DesignMode Then
            load_branch_master()

            clear_document()
            cmb_branch_master.SelectedValue = branch_master_id

            ' Called twice for the same reason as in clear_document.
            load_pramaters()
            load_pramaters()
            ' Loads the parameter 34 values used by get_specification_array.
            load_inventory_pramaters()
        End If
    End Sub
    ''' <summary>
    ''' Numbers lines locally as one more than the highest tran_id in details, or 1 when there are
    ''' none; for example, 3 and 8 give 9. Only "new" lines receive these numbers, and they are not
    ''' sent to the database.
    ''' </summary>
    Function get_new_tran_id() As Integer
        Dim tran_id As Integer
        For Each dr As DataRow In dst_doc.Tables("details").Rows
            If dr("tran_id") > tran_id Then
                tran_id = dr("tran_id")
            End If
        Next
        Return tran_id + 1
    End Function
    Sub Add_Item(ByVal item_master_en_name As String, ByVal item_master_ar_name As String, ByVal unit_master_en_name As String, ByVal unit_master_ar_name As String, ByVal barcode As String, ByVal qty As Decimal, ByVal tran_id As Integer, ByVal item_master_id As Integer, ByVal barcode_master_id As Integer, ByVal unit_master_id As Integer, ByVal buy_price As Decimal, ByVal factor As Decimal, ByVal from_tran_id As Integer, ByVal status As String, ByVal cost As Decimal, basic_unit_name As String)
        Dim dr As DataRow
        ' Appends one line to details. Callers pass status "new" for lines not yet stored. Branch
        ' and warehouse are copied from the requesting combos at this moment, and the row stays
        ' Added until the caller runs AcceptChanges.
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
        dr("branch_master_id") = cmb_to_branch.SelectedValue
        dr("inventory_master_id") = cmb_to_warehouse.SelectedValue
        dr("cost") = cost
        dr("basic_unit_name") = basic_unit_name

    End Sub
    Sub load_inventory_pramaters()
        Try
            ' Replaces any earlier parameter 34 rows with those of the global branch.
            dst_specific_array = New DataSet
            Dim str_query As String = "select value  from sys_parameter_value where sys_parameter_id = 34 and branch_master_id=@branch_master_id"
            Dim cmd As New SqlClient.SqlCommand(str_query, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            Dim dap As New SqlDataAdapter(cmd)
            Dim dst As New DataSet
            dap.Fill(dst_specific_array, "sys_parameter_value")
            cmd.Dispose()
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Function get_specification_array() As String
        ' Comma-joins the parameter 34 values in row order; for example, rows 2 and 5 give "2,5".
        ' It returns an empty string when no table was loaded but Nothing when the table exists
        ' with no rows.
        If dst_specific_array.Tables.Count > 0 Then
            Dim items As String
            For Each dr As DataRow In dst_specific_array.Tables(0).Rows
                If IsNothing(items) Then
                    items = dr("value")
                Else
                    items = items & "," & dr("value")
                End If
            Next
            Return items
        Else
            Return ""
        End If
    End Function
    Private Sub btn_sub_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_sub_add.Click
        ' Opens the item selector for the requesting branch and warehouse. The chosen item is
        ' appended as a new line with quantity and factor from the dialog's text boxes and the
        ' unit from its combo. Buy price and from_tran_id are 0, and cost is the selected record's
        ' avg_cost.
        Dim temp As New frm_select_item_modifier
        temp.branch_master_id = cmb_to_branch.SelectedValue
        temp.inventory_master_id = cmb_to_warehouse.SelectedValue
        If temp.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Not IsNothing(temp.selected_record) Then
                Dim new_tran_id As Integer = get_new_tran_id()

                Dim avg_cost As Decimal = IsNull(temp.selected_record.Cells("avg_cost").Value, 0)
                ' basic_unit_name comes from the selected record's unit column, while the line's
                ' unit comes from the dialog's unit combo.
                Add_Item(temp.selected_record.Cells("item_master_en_name").Value, IsNull(temp.selected_record.Cells("item_master_ar_name").Value, ""), temp.cmb_unit_master.SelectedItem.row("unit_master_en_name"), temp.cmb_unit_master.SelectedItem.row("unit_master_ar_name"), IsNull(temp.selected_record.Cells("barcode").Value, ""), temp.txt_qty.Text, new_tran_id, IsNull(temp.selected_record.Cells("item_master_id").Value, ""), IsNull(temp.selected_record.Cells("barcode_master_id").Value, 0), temp.cmb_unit_master.SelectedValue, 0, temp.txt_factor.Text, 0, "new", avg_cost, temp.selected_record.Cells("unit_master_en_name").Value)
                ' AcceptChanges marks the new row Unchanged. Saving goes by the status column, not
                ' by row state.
                dst_doc.AcceptChanges()
                dg_grn_details.Refresh()
                ' Scrolls so that the last line's qty cell is shown, then starts editing.
                dg_grn_details.FirstDisplayedCell = dg_grn_details.Rows(dg_grn_details.Rows.Count - 1).Cells("qty")
                dg_grn_details.BeginEdit(False)
                update_grid()
            End If
        End If
    End Sub
    Private Sub btn_sub_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_sub_delete.Click

        ' Removing a line only changes dst_doc. The stored line is deleted on the next save, when
        ' delete_pr_details no longer finds its tran_id among the old lines.
        If Not IsNothing(dg_grn_details.CurrentRow) Then
            If MsgBox("Are you sure you want to remove selected item from Current Transfere Document ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' The bound row's DataRow is deleted (Mono's grid, told to remove the row, drops
                ' only its own); the current cell is let go first, so the edit Add opened is not
                ' written into the next line.
                Dim removed_row = dg_grn_details.CurrentRow.DataBoundItem
                dg_grn_details.CurrentCell = Nothing
                removed_row.Delete()
                dst_doc.AcceptChanges()
                dg_grn_details.Refresh()
                update_grid()
            End If
        End If

    End Sub
    Private Sub btn_update_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_update_record.Click
        ' btn_post and btn_print reuse this handler, so they also show this question.
        If MsgBox("Are you sure you want to save ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            update_pr()
        End If
    End Sub
    Private Sub btn_clear_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_clear_record.Click
        clear_document()
    End Sub

    Private Sub dg_lpo_details_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg_grn_details.CellEndEdit
        ' Totals follow every committed cell edit, such as a changed qty.
        update_grid()
    End Sub

    Private Sub btn_find_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_find_record.Click
        ' The chosen reference replaces the whole document, and unsaved lines are discarded.
        Dim temp As New frm_find_transfere_doc
        temp.document_type_id = document_type_id
        If temp.ShowDialog = Windows.Forms.DialogResult.OK Then
            select_transfere_document(temp.selected_record.Cells("doc_ref").Value)
        End If

    End Sub
    ''' <summary>
    ''' IsNumeric skips the change events raised while DataSource is bound and before ValueMember is
    ''' set, when SelectedValue is still a DataRowView. A real branch change reloads both the
    ''' supplying warehouses and the requesting-branch list.
    ''' </summary>
    ' Setting ValueMember raises SelectedValueChanged on .NET but only ValueMemberChanged on Mono,
    ' hence both, here and for the requesting branch.
    Private Sub cmb_branch_master_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_branch_master.SelectedValueChanged, cmb_branch_master.ValueMemberChanged
        If IsNumeric(cmb_branch_master.SelectedValue) Then
            load_warehouse()
            load_to_branch_master()
        End If
    End Sub

    Private Sub cmb_to_branch_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_to_branch.SelectedValueChanged, cmb_to_branch.ValueMemberChanged
        ' Only the requesting warehouses are reloaded; lines already in the grid keep the branch
        ' they were added with.
        If IsNumeric(cmb_to_branch.SelectedValue) Then
            load_to_warehouse()
        End If
    End Sub
    ''' <summary>
    ''' Looks up the conversion factor for the row's item and unit and writes it into the factor
    ''' cell, using 1 when no row or a null factor comes back. EndEdit and AcceptChanges then push
    ''' the cell into the bound row and mark it Unchanged.
    ''' </summary>
    Sub load_unit_item_factor(ByVal dr As DataGridViewRow)
        Try
            Dim str_query As String = "load_unit_item_factor"
            Dim cmd As New SqlClient.SqlCommand(str_query, Connect)
            cmd.CommandType = CommandType.StoredProcedure

            cmd.Parameters.Add("@item_master_id", dr.Cells("item_master_id").Value)
            cmd.Parameters.Add("@unit_master_id", dr.Cells("unit_master_id").Value)
            Dim dap As New SqlDataAdapter(cmd)
            Dim dst As New DataSet
            dap.Fill(dst, "load_unit_item_factor")
            If Not IsNothing(dst.Tables) Then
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
            MsgBox(ex)
        End Try
    End Sub
    Private Sub dg_grn_details_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg_grn_details.CellDoubleClick
        ' Opens the unit picker only for a data row of the English unit column; header clicks have
        ' RowIndex -1.
        If e.ColumnIndex = dg_grn_details.Columns("unit_master_en_name").Index AndAlso e.RowIndex >= 0 Then


            Dim f As New pop_find
            f.Find("select unit_master_id, unit_master_en_name", "inv_unit_master", "", "", 0, New String() {"unit_master_en_name:Unit Name", "unit_master_id:ID"})
            Dim dgr As DataGridViewRow = dg_grn_details.Rows(e.RowIndex)
            If f.ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' The picked unit id and English name go straight into the row, and then the
                ' factor is reloaded for the new unit. The Arabic unit name is left as it was.
                dgr.Cells("unit_master_id").Value = f.DataGridRow.Cells("unit_master_id").Value

                dgr.Cells("unit_master_en_name").Value = f.DataGridRow.Cells("unit_master_en_name").Value
                load_unit_item_factor(dgr)
                dg_grn_details.EndEdit()
                dst_doc.AcceptChanges()
            End If
        End If

    End Sub

    Private Sub btn_post_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_post.Click
        ' Sets status "p" and saves through the save handler, which asks again. The form is
        ' cleared afterwards even if that second question is declined or the save fails, and
        ' clearing also resets the status to "o".
        If MsgBox("Are you sure you want to post to account ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            state = "p"
            btn_update_record_Click(sender, New System.EventArgs)
            clear_document()
        End If
    End Sub

    Private Sub btn_print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_print.Click
        Try
            ' Saves first through the save handler, with its own confirmation, and then prints the
            ' thermal report for the reference in the text box, sending "0" when it is empty. Both
            ' date parameters get the current time, and seecost is 0.
            btn_update_record_Click(sender, New System.EventArgs)
            Dim str_query As String = "load_inv_transfere_header_report"
            Dim cmd As New SqlClient.SqlCommand(str_query, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            If txt_doc_ref.Text = "" Then
                cmd.Parameters.Add("@doc_ref", "0")
            Else
                cmd.Parameters.Add("@doc_ref", txt_doc_ref.Text)
            End If

            Dim rptfile As New rpt_purchase_request_by_doc_ref_thermall
            Dim dst As New DataSet
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dst, "load_inv_transfere_header_report")
            rptfile.SetDataSource(dst)
            rptfile.SetParameterValue("fromdate", Now.ToString)
            rptfile.SetParameterValue("todate", Now.ToString)
            rptfile.SetParameterValue("seecost", 0)
            ' The cashier printer is used when it is set; otherwise the report's own printer
            ' setting applies. PrintToPrinter prints one collated copy, and start and end pages of
            ' 0 print every page.
            If Not IsNothing(cashierprintername) Then
                rptfile.PrintOptions.PrinterName = cashierprintername
            End If
            rptfile.PrintToPrinter(1, True, 0, 0)

        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Builds an M_Setting from parameter 38, split on ';' into id, pass, host, port and SSL in
        ' that order, so the value needs at least five parts. T_mail takes the first row of
        ' parameter 39. Both come from dst_parameter as last loaded by load_pramaters.
        Dim s As New M_Setting
        If dst_parameter.Tables.Count > 0 AndAlso dst_parameter.Tables(0).Rows.Count > 0 Then
            Dim TAB8() As DataRow
            TAB8 = dst_parameter.Tables(0).Select("sys_parameter_id=38")
            If TAB8.Length > 0 Then
                Dim arr() As String = TAB8(0).Item("value").ToString.Split(";")
                s.id = arr(0)
                s.pass = arr(1)
                s.host = arr(2)
                s.port = arr(3)
                s.SSL = IsNull(arr(4), False)
            End If
            Dim TAB9() As DataRow
            TAB9 = dst_parameter.Tables(0).Select("sys_parameter_id=39")
            If TAB9.Length > 0 Then
                For Each dr In TAB9
                    If IsNothing(s.T_mail) Then
                        s.T_mail = dr.Item("value")
                    End If
                Next
            End If

        End If
    End Sub
    ''' <summary>
    ''' Builds the full purchase request report for the current reference without printing or
    ''' showing it. On any exception it shows the message and returns Nothing.
    ''' </summary>
    Function get_rpt_file() As ReportClass
        Try
            Dim str_query As String = "load_inv_pr_report"
            Dim cmd As New SqlClient.SqlCommand(str_query, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            If txt_doc_ref.Text = "" Then
                cmd.Parameters.Add("@doc_ref", "0")
            Else
                cmd.Parameters.Add("@doc_ref", txt_doc_ref.Text)
            End If

            Dim rptfile As New rpt_purchase_request_by_doc_ref_report
            Dim dst As New DataSet
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dst, "load_inv_pr_report")
            rptfile.SetDataSource(dst)
            rptfile.SetParameterValue("fromdate", Now.ToString)
            rptfile.SetParameterValue("todate", Now.ToString)
            rptfile.SetParameterValue("seecost", 0)

            Return rptfile
        Catch ex As Exception
            MsgBox(ex)

        End Try

    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Appends every row of the copy dialog's grid as a new line. get_new_tran_id runs for each
        ' row after the previous Add_Item, so with a highest tran_id of 4, three copied rows get
        ' 5, 6 and 7. Buy price and cost are 0, a missing qty becomes 0 and a missing factor
        ' becomes 1.
        Dim frm As New frm_copy_purchase_request_items
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            For Each dr As DataGridViewRow In frm.dg_grn_details.Rows
                Dim new_tran_id As Integer = get_new_tran_id()

                Dim avg_cost As Decimal = 0

                Add_Item(IsNull(dr.Cells("item_master_en_name").Value, ""), IsNull(dr.Cells("item_master_ar_name").Value, ""), dr.Cells("unit_master_en_name").Value, dr.Cells("unit_master_ar_name").Value, IsNull(dr.Cells("barcode").Value, ""), IsNull(dr.Cells("qty").Value, 0), new_tran_id, dr.Cells("item_master_id").Value, IsNull(dr.Cells("barcode_master_id").Value, 0), dr.Cells("unit_master_id").Value, 0, IsNull(dr.Cells("factor").Value, 1), 0, "new", 0, IsNull(dr.Cells("unit_master_en_name").Value, ""))
            Next

            dst_doc.AcceptChanges()
            dg_grn_details.Refresh()
            dg_grn_details.FirstDisplayedCell = dg_grn_details.Rows(dg_grn_details.Rows.Count - 1).Cells("qty")
            dg_grn_details.BeginEdit(False)
            update_grid()
        End If
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Try

            ' Previews the same report as get_rpt_file in a viewer window. Unlike btn_print it
            ' does not save first, so it shows the document as last stored.
            Dim str_query As String = "load_inv_pr_report"
            Dim cmd As New SqlClient.SqlCommand(str_query, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            If txt_doc_ref.Text = "" Then
                cmd.Parameters.Add("@doc_ref", "0")
            Else
                cmd.Parameters.Add("@doc_ref", txt_doc_ref.Text)
            End If

            Dim rptfile As New rpt_purchase_request_by_doc_ref_report
            Dim dst As New DataSet
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dst, "load_inv_pr_report")

            Dim frm As New frm_rpt_view
            rptfile.SetDataSource(dst)
            frm.CrystalReportViewer1.ReportSource = rptfile
            rptfile.SetParameterValue("fromdate", Now.ToString)
            rptfile.SetParameterValue("todate", Now.ToString)
            rptfile.SetParameterValue("seecost", 0)
            frm.Show()
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
End Class
