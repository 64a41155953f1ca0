' Runs one inventory transfer document, moving items from a source branch and warehouse to a
' destination branch and warehouse, against a shared SQL connection. The branch combos feed the
' warehouse and to-branch lists through their change handlers, and select_transfere_document fills
' dst_doc with a header table, a "details" table bound to the grid and a "units" table. Rows come
' from the item dialog or from a merged purchase request, and update_grid and update_header
' refresh the totals and lock state after each change. Saving runs inside one transaction: the
' header first, then detail deletes and upserts, then cost and stock procedures per row. After
' commit the document is reloaded from the database.
Imports System.Data.SqlClient


Public Class frm_inv_transfer
    Inherits myform
    ''' <summary>
    ''' Holds the loaded document: table 0 is the header (one row when a document is open),
    ''' "details" holds the lines bound to the grid, and "units" is the third result set. It is
    ''' replaced wholesale on every load or clear, so never keep references to its tables across
    ''' those calls.
    ''' </summary>
    Public dst_doc As DataSet
    Dim from_doc_ref As String
    Dim from_doc_type As Integer
    ''' <summary>
    ''' Shared by update_inv_transfere_header and its detail helpers, so a helper can roll back the
    ''' same transaction before rethrowing.
    ''' </summary>
    Dim myTrans As SqlTransaction
    Dim state As String

    ''' <summary>
    ''' Fills the source-branch combo for the current company. The display column follows
    ''' Selected_Language. Setting ValueMember raises the branch handler, which loads the warehouse
    ''' and to-branch lists in turn.
    ''' </summary>
    Sub load_branch_master()
        Try
            Dim sql As String
            sql = "load_sys_branch_master"
            Dim cmd As New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@company_master_id", company_master_id)
            Dim da As New SqlDataAdapter(cmd)
            Dim ds = New DataSet
            da.Fill(ds, "load_sys_branch_master")
            cmb_branch_master.DataSource = ds.Tables("load_sys_branch_master")
            If Selected_Language = "arabic" Then
                cmb_branch_master.DisplayMember = "branch_master_ar_name"
            Else
                cmb_branch_master.DisplayMember = "branch_master_en_name"
            End If
            cmb_branch_master.ValueMember = "branch_master_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Loads the warehouses of the selected source branch. The two extra columns, fixed at 0.000,
    ''' travel in the table copy handed to the item selection dialog in btn_sub_add_Click.
    ''' </summary>
    Sub load_warehouse()
        Try
            Dim sql As String
            sql = "select * ,0.000 as on_hand,0.000 as avg_cost from inventory_master where branch_master_id=@branch_master_id and company_master_id=@company_master_id"
            Dim cmd As New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
            Dim da As New SqlDataAdapter(cmd)
            Dim ds = New DataSet
            da.Fill(ds, "inventory_master")
            cmb_warehouse.DataSource = ds.Tables("inventory_master")
            cmb_warehouse.DisplayMember = "inventory_master_name"
            cmb_warehouse.ValueMember = "inventory_master_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Destination branches exclude both the login branch (the global branch_master_id) and the
    ''' chosen source branch. With login branch 1 and source 3, only branches other than 1 and 3 are
    ''' listed.
    ''' </summary>
    Sub load_to_branch_master()
        Try
            Dim sql As String
            sql = "select * from sys_branch_master where company_master_id=@company_master_id and branch_master_id<>@branch_master_id and branch_master_id<>@from_branch_master_id"
            Dim cmd As New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.Parameters.Add("@from_branch_master_id", cmb_branch_master.SelectedValue)
            Dim da As New SqlDataAdapter(cmd)
            Dim ds = New DataSet
            da.Fill(ds, "load_sys_branch_master")
            cmb_to_branch.DataSource = ds.Tables("load_sys_branch_master")
            If Selected_Language = "arabic" Then
                cmb_to_branch.DisplayMember = "branch_master_ar_name"
            Else
                cmb_to_branch.DisplayMember = "branch_master_en_name"
            End If
            cmb_to_branch.ValueMember = "branch_master_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Same query as load_warehouse but keyed on the destination branch, and without the on_hand
    ''' and avg_cost columns.
    ''' </summary>
    Sub load_to_warehouse()
        Try
            Dim sql As String
            sql = "select *  from inventory_master where branch_master_id=@branch_master_id and company_master_id=@company_master_id"
            Dim cmd As New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@branch_master_id", cmb_to_branch.SelectedValue)
            Dim da As New SqlDataAdapter(cmd)
            Dim ds = New DataSet
            da.Fill(ds, "inventory_master")
            cmb_to_warehouse.DataSource = ds.Tables("inventory_master")
            cmb_to_warehouse.DisplayMember = "inventory_master_name"
            cmb_to_warehouse.ValueMember = "inventory_master_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Saves the whole document in one transaction: the header, then the removal of detail lines no
    ''' longer present, then each line, then three cost and stock procedures per line. Only after
    ''' commit does it reload the document into the form. Connect must already be open, because
    ''' BeginTransaction is called on it directly.
    ''' </summary>
    Sub update_inv_transfere_header()
        Try
            ' An empty reference box means the document has never been saved, which picks the
            ' "create" rather than the "update" message at the end.
            Dim flag_msg_new As Boolean = True
            If txt_doc_ref.Text = "" Then
                flag_msg_new = True
            Else
                flag_msg_new = False
            End If

            SqlConnection.ClearAllPools()
            Dim cmd As SqlCommand = Connect.CreateCommand
            cmd.CommandType = CommandType.StoredProcedure

            myTrans = Connect.BeginTransaction
            cmd.Connection = Connect
            cmd.Transaction = myTrans

            ' A new document starts with doc_id 0 and the reference from the text box. The
            ' procedure hands back the values it assigns through the two InputOutput parameters.
            Dim doc_id As Integer = 0
            Dim doc_ref As String = Nothing
            doc_ref = txt_doc_ref.Text
            ' With no header row yet, one is built from the combos. The per-line cost loop below
            ' reads the source branch and warehouse from Tables(0).Rows(0), so that row must exist
            ' before the loop runs.
            If dst_doc.Tables(0).Rows.Count = 0 Then
                Dim r = dst_doc.Tables(0).Rows.Add()
                r("branch_master_id") = cmb_branch_master.SelectedValue
                r("inventory_master_id") = cmb_warehouse.SelectedValue
                r("to_branch_master_id") = cmb_to_branch.SelectedValue
                If Not cmb_to_warehouse.SelectedValue = 0 Then
                    r("to_inventory_master_id") = cmb_to_warehouse.SelectedValue
                End If
                dst_doc.AcceptChanges()
            Else
                doc_id = IsNull(dst_doc.Tables(0).Rows(0)("doc_id"), 0)
                doc_ref = IsNull(dst_doc.Tables(0).Rows(0)("doc_ref"), "")
            End If
            ' CommandType was set to StoredProcedure above and is never reset.
            ' delete_inv_transfere_details and update_purchase_details only change CommandText and
            ' the parameters, so they rely on it.
            cmd.CommandText = "update_inv_transfere_header"
            cmd.Parameters.Add("@doc_ref", SqlDbType.VarChar, 50).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@doc_ref").Value = doc_ref
            ' 10 is the document type used for transfers throughout this form;
            ' update_purchase_details and btn_find_record_Click pass the same value.
            cmd.Parameters.Add("@document_type_id", 10)
            cmd.Parameters.Add("@doc_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@doc_id").Value = doc_id
            cmd.Parameters.Add("@doc_date", Format(dt_doc_date.Value, date_frmt))
            cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
            cmd.Parameters.Add("@inventory_master_id", cmb_warehouse.SelectedValue)
            cmd.Parameters.Add("@from_doc_ref", from_doc_ref)
            cmd.Parameters.Add("@doc_description", txt_description.Text)
            cmd.Parameters.Add("@emp_id", login_emp_id)
            cmd.Parameters.Add("@status", state)
            cmd.Parameters.Add("@supplier_id", 0)
            cmd.Parameters.Add("@to_branch_master_id", cmb_to_branch.SelectedValue)
            cmd.Parameters.Add("@to_inventory_master_id", cmb_to_warehouse.SelectedValue)
            cmd.ExecuteNonQuery()

            doc_ref = IsNull(cmd.Parameters("@doc_ref").Value, "")
            doc_id = IsNull(cmd.Parameters("@doc_id").Value, "")

            ' An empty returned reference stops the save before any detail work. The transaction
            ' is not committed, and Finally disposes it.
            If doc_ref = "" Then
                MsgBox("Please,configure branch document referance", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                Exit Sub
            End If
            ' Old lines are handled before the current lines are written, so the delete procedure
            ' sees only the tran_ids of lines still marked "old".
            delete_inv_transfere_details(cmd, doc_ref)
            For Each dtr As DataRow In dst_doc.Tables("details").Rows
                update_purchase_details(cmd, dtr, doc_id, doc_ref)
            Next
            ' Cost and stock are refreshed once per detail row, always for the source branch and
            ' warehouse in the header row. An item that appears on two rows is processed twice.
            For Each dtr As DataRow In dst_doc.Tables("details").Rows
                cmd.Parameters.Clear()
                cmd.CommandText = "update_branch_inv_item_master_cost"
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Add("@item_master_id", dtr("item_master_id"))
                cmd.Parameters.Add("@branch_master_id", dst_doc.Tables(0).Rows(0)("branch_master_id"))
                cmd.Parameters.Add("@inventory_master_id", dst_doc.Tables(0).Rows(0)("inventory_master_id"))
                cmd.ExecuteNonQuery()

                cmd.Parameters.Clear()
                cmd.CommandText = "update_inv_item_master_cost"
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Add("@item_master_id", dtr("item_master_id"))
                cmd.Parameters.Add("@branch_master_id", dst_doc.Tables(0).Rows(0)("branch_master_id"))
                cmd.Parameters.Add("@inventory_master_id", dst_doc.Tables(0).Rows(0)("inventory_master_id"))
                cmd.Parameters.Add("@doc_date", Format(dt_doc_date.Value, date_frmt))
                cmd.ExecuteNonQuery()

                cmd.Parameters.Clear()
                cmd.CommandText = "update_current_inv_item_stock"
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Add("@item_master_id", dtr("item_master_id"))
                cmd.Parameters.Add("@branch_master_id", dst_doc.Tables(0).Rows(0)("branch_master_id"))
                cmd.Parameters.Add("@inventory_master_id", dst_doc.Tables(0).Rows(0)("inventory_master_id"))
                cmd.Parameters.Add("@doc_date", Format(dt_doc_date.Value, date_frmt))
                cmd.ExecuteNonQuery()
            Next

            ' The commit happens only after every procedure has succeeded. The reload after it
            ' replaces dst_doc and rebinds the grid with the database's view of the document,
            ' including the tran_ids it assigned.
            myTrans.Commit()
            txt_doc_ref.Text = doc_ref
            select_transfere_document(txt_doc_ref.Text)
            If flag_msg_new Then
                MsgBox("Successfully Create New Transfere Document", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Else
                MsgBox("Successfully Update Current Transfere Document", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            End If

        Catch ex2 As Exception
            Try
                myTrans.Dispose()
                MsgBox(ex2.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Catch ex As SqlException
                If Not (myTrans.Connection Is Nothing) Then
                    Console.WriteLine("An exception of type " & ex.GetType().ToString() & " was encountered while attempting to roll back the transaction.")
                End If
            End Try
            Console.WriteLine("An exception of type " & ex2.GetType().ToString() & "was encountered while inserting the data.")
            Console.WriteLine("Neither record was written to database.")
        Finally
            myTrans.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Writes one detail line through the shared command and transaction. A row with status "new"
    ''' is sent with tran_id 0, because the locally numbered tran_id from get_new_tran_id is only
    ''' used inside the form. Every other status sends the stored tran_id.
    ''' </summary>
    Sub update_purchase_details(ByVal cmd As SqlCommand, ByVal dr As DataRow, ByVal doc_id As Integer, ByVal doc_ref As String)
        Try
            cmd.Parameters.Clear()
            cmd.CommandText = "update_inv_transfere_details"
            If dr("status") = "new" Then
                cmd.Parameters.Add("@tran_id", 0)
            Else
                cmd.Parameters.Add("@tran_id", dr("tran_id"))
            End If
            cmd.Parameters.Add("@doc_id", doc_id)
            cmd.Parameters.Add("@document_type_id", 10)
            cmd.Parameters.Add("@doc_ref", doc_ref)
            cmd.Parameters.Add("@item_master_id", dr("item_master_id"))
            cmd.Parameters.Add("@barcode_master_id", dr("barcode_master_id"))
            cmd.Parameters.Add("@barcode", dr("barcode"))
            cmd.Parameters.Add("@unit_master_id", dr("unit_master_id"))
            cmd.Parameters.Add("@factor", dr("factor"))
            cmd.Parameters.Add("@buy_price", dr("buy_price"))
            cmd.Parameters.Add("@qty", dr("qty"))
            cmd.Parameters.Add("@cost", dr("cost"))
            ' Branch and warehouse come from the row itself. They are kept in step with the source
            ' combos by Add_Item, Button1_Click and the SelectedIndexChanged handler.
            cmd.Parameters.Add("@branch_master_id", dr("branch_master_id"))
            cmd.Parameters.Add("@inventory_master_id", dr("inventory_master_id"))
            cmd.Parameters.Add("@request_qty", (dr("request_qty")))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Builds a comma-separated list of the tran_ids of rows whose status is "old". For rows old 3,
    ''' new 4, old 7 the result is "3,7". When no row is "old" it returns Nothing, not an empty
    ''' string.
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


    Sub delete_inv_transfere_details(ByVal cmd As SqlCommand, ByVal docref As String)
        Try
            Dim purchase_details_tran_id_array As String = get_purchase_details_tran_id_array()
            cmd.Parameters.Clear()
            cmd.CommandText = "delete_inv_transfere_details"
            cmd.Parameters.Add("@doc_ref", docref)
            If IsNothing(purchase_details_tran_id_array) Then
                Exit Sub
            End If
            cmd.Parameters.Add("@purchase_details_tran_id_array", purchase_details_tran_id_array)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Resets the form to a new, unposted document for the login branch and re-enables the controls
    ''' that posting or loaded details disabled. It relies on the load procedure returning the
    ''' details result set even for an empty reference, because update_grid reads "details" right
    ''' after.
    ''' </summary>
    Sub clear_document()
        state = "o"
        cmb_branch_master.SelectedValue = branch_master_id
        dst_doc = New DataSet
        txt_doc_ref.Text = ""
        txt_description.Text = ""
        select_transfere_document("")
        cmb_to_branch.Enabled = True
        cmb_to_warehouse.Enabled = True
        cmb_branch_master.Enabled = True
        cmb_warehouse.Enabled = True
        btn_post.Enabled = True
        btn_update_record.Enabled = True
        update_grid()
    End Sub

    ''' <summary>
    ''' Once the document has lines, the source branch and warehouse are locked, because each line
    ''' carries those ids. With zero lines they are unlocked again.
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
    ''' Loads a document by reference into a fresh dst_doc. The procedure must return at least three
    ''' result sets: the header, which keeps the fill name, then the two that are renamed "details"
    ''' and "units" by position. Any failure is shown in a message box, and dst_doc is left holding
    ''' whatever was filled.
    ''' </summary>
    Sub select_transfere_document(ByVal doc_ref As String)
        Try
            dst_doc = New DataSet
            Dim sql As String
            sql = "load_inv_transfere_header"
            Dim cmd As New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@doc_ref", doc_ref)
            ' The current source combos are passed too, so an empty reference still returns table
            ' shapes for the selected branch and warehouse.
            cmd.Parameters.Add("@inventory_master_id", cmb_warehouse.SelectedValue)
            cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dst_doc, "load_inv_transfere_header")
            dst_doc.Tables(1).TableName = "details"
            dst_doc.Tables(2).TableName = "units"
            If dst_doc.Tables("load_inv_transfere_header").Rows.Count > 0 Then
                Dim dr As DataRow = dst_doc.Tables(0).Rows(0)
                txt_doc_ref.Text = IsNull(dr("doc_ref"), "")
                If IsDate(dr("doc_date")) Then
                    dt_doc_date.Value = dr("doc_date")
                End If
                txt_description.Text = IsNull(dr("doc_description"), "")
                from_doc_ref = IsNull(dr("from_doc_ref"), Nothing)
                from_doc_type = IsNull(dr("from_doc_type"), 0)
                state = IsNull(dr("status"), "o")
                ' Setting the source branch raises its change handler, which rebinds the warehouse
                ' and to-branch lists. The warehouse is therefore assigned after the branch, so it
                ' selects from the reloaded list.
                cmb_to_branch.SelectedValue = dr("to_branch_master_id")
                cmb_to_warehouse.SelectedValue = dr("to_inventory_master_id")
                cmb_branch_master.SelectedValue = dr("branch_master_id")
                cmb_warehouse.SelectedValue = dr("inventory_master_id")
                ' A posted document keeps its source branch and warehouse locked. An unposted one
                ' leaves the Enabled state to update_header below.
                If state = "p" Then
                    cmb_branch_master.Enabled = False
                    cmb_warehouse.Enabled = False
                End If
            End If
            dg_grn_details.DataSource = dst_doc
            dg_grn_details.DataMember = "details"
            ' Every column starts hidden and read-only. Only factor and qty are editable (light
            ' blue), request_qty is shown read-only in yellow, and the name columns follow the
            ' language.
            For Each column As DataGridViewColumn In dg_grn_details.Columns
                column.Visible = False
                column.ReadOnly = True
            Next
            dg_grn_details.Columns("factor").Visible = True
            dg_grn_details.Columns("factor").ReadOnly = False
            dg_grn_details.Columns("factor").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)
            dg_grn_details.Columns("item_master_id").Visible = True
            dg_grn_details.Columns("qty").Visible = True
            dg_grn_details.Columns("qty").ReadOnly = False
            dg_grn_details.Columns("qty").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)
            dg_grn_details.Columns("request_qty").Visible = True
            dg_grn_details.Columns("request_qty").ReadOnly = True
            dg_grn_details.Columns("request_qty").DefaultCellStyle.BackColor = Color.Yellow
            dg_grn_details.Columns("basic_unit_name").Visible = True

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
            update_header()
            update_grid()
            ' The header values are applied a second time after the grid is bound and
            ' update_header has run, using the same order and rules as the first pass.
            If dst_doc.Tables("load_inv_transfere_header").Rows.Count > 0 Then
                Dim dr As DataRow = dst_doc.Tables(0).Rows(0)
                txt_doc_ref.Text = IsNull(dr("doc_ref"), "")
                If IsDate(dr("doc_date")) Then
                    dt_doc_date.Value = dr("doc_date")
                End If
                txt_description.Text = IsNull(dr("doc_description"), "")
                from_doc_ref = IsNull(dr("from_doc_ref"), Nothing)
                from_doc_type = IsNull(dr("from_doc_type"), 0)
                state = IsNull(dr("status"), "o")
                cmb_to_branch.SelectedValue = dr("to_branch_master_id")
                cmb_to_warehouse.SelectedValue = dr("to_inventory_master_id")
                cmb_branch_master.SelectedValue = dr("branch_master_id")
                cmb_warehouse.SelectedValue = dr("inventory_master_id")
                If state = "p" Then
                    cmb_branch_master.Enabled = False
                    cmb_warehouse.Enabled = False
                End If
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Sums buy_price × qty and qty over the detail lines, with nulls counted as 0. Rows of 2.5 × 4
    ''' and 1 × 3 give a total price of 13 and a quantity of 7. Lines added through the item dialog
    ''' carry buy_price 0, so they add to quantity only.
    ''' </summary>
    Sub update_grid()
        Dim total_buy_price, total_qty As Decimal
        For Each dr As DataRow In dst_doc.Tables("details").Rows
            total_buy_price = total_buy_price + (IsNull(dr("buy_price"), 0) * IsNull(dr("qty"), 0))
            total_qty = total_qty + IsNull(dr("qty"), 0)
        Next
        txt_total_buy_price.Text = total_buy_price
        txt_total_qty.Text = total_qty
    End Sub


    ''' <summary>
    ''' Skipped in the designer, where there is no connection. Loading the branches triggers the
    ''' warehouse and to-branch loads through the branch handler before the document is cleared and
    ''' selected.
    ''' </summary>
    Private Sub frm_inv_transfer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If DesignMode Then
            Exit Sub
        End If
        Call load_branch_master()
        clear_document()
        select_transfere_document(txt_doc_ref.Text)
        ' Guards against a failed load leaving dst_doc with no tables. Otherwise the header's four
        ' selections are reapplied.
        If Not dst_doc.Tables.Count = 0 Then
            If Not dst_doc.Tables(0).Rows.Count = 0 Then
                Dim dr As DataRow = dst_doc.Tables(0).Rows(0)
                cmb_to_branch.SelectedValue = dr("to_branch_master_id")
                cmb_to_warehouse.SelectedValue = dr("to_inventory_master_id")
                cmb_branch_master.SelectedValue = dr("branch_master_id")
                cmb_warehouse.SelectedValue = dr("inventory_master_id")
            End If
        End If
    End Sub


    ''' <summary>
    ''' Returns one more than the largest tran_id in the details, or 1 when there are none. For
    ''' tran_ids 2 and 5 it returns 6.
    ''' </summary>
    Function get_new_tran_id() As Integer
        Dim max_tran_id As Integer
        For Each dr As DataRow In dst_doc.Tables("details").Rows
            If dr("tran_id") > max_tran_id Then
                max_tran_id = dr("tran_id")
            End If
        Next
        Return max_tran_id + 1
    End Function


    ''' <summary>
    ''' Appends one detail line and copies the current source branch into it. The warehouse is
    ''' written only when one is selected, so otherwise that column keeps its default. The caller is
    ''' responsible for AcceptChanges and the grid refresh.
    ''' </summary>
    Sub Add_Item(ByVal item_master_en_name As Object, ByVal item_master_ar_name As Object, ByVal unit_master_en_name As Object, ByVal unit_master_ar_name As Object, ByVal barcode As Object, ByVal qty As Decimal, ByVal tran_id As Integer, ByVal item_master_id As Integer, ByVal barcode_master_id As Object, ByVal unit_master_id As Integer, ByVal buy_price As Decimal, ByVal factor As Decimal, ByVal from_tran_id As Object, ByVal status As String, ByVal cost As Decimal, ByVal basic_unit_name As Object)
        Dim r = dst_doc.Tables("details").Rows.Add()
        r("item_master_en_name") = item_master_en_name
        r("item_master_ar_name") = item_master_ar_name
        r("unit_master_en_name") = unit_master_en_name
        r("unit_master_ar_name") = unit_master_ar_name
        r("barcode") = barcode
        r("qty") = qty
        r("tran_id") = tran_id
        r("item_master_id") = item_master_id
        r("barcode_master_id") = barcode_master_id
        r("unit_master_id") = unit_master_id
        r("buy_price") = buy_price
        r("factor") = factor
        r("status") = status
        r("from_tran_id") = from_tran_id

        r("branch_master_id") = cmb_branch_master.SelectedValue
        If Not IsNothing(cmb_warehouse.SelectedValue) Then
            r("inventory_master_id") = cmb_warehouse.SelectedValue
        End If
        r("cost") = cost
        r("basic_unit_name") = basic_unit_name
    End Sub


    ''' <summary>
    ''' The warehouse must be chosen first, because the selection dialog works on that branch and
    ''' warehouse and receives a copy of the warehouse table.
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
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If Not IsNothing(frm.selected_record) Then
                ' The new line gets a local tran_id and status "new", so saving sends it with
                ' tran_id 0. Its cost is the dialog's avg_cost, or 0 when empty. Quantity and
                ' factor are taken from the dialog's text boxes and converted to Decimal.
                Dim i As Integer = get_new_tran_id()
                Dim avg_cost As Decimal = IsNull(frm.selected_record.Cells("avg_cost").Value, 0)
                Add_Item(frm.selected_record.Cells("item_master_en_name").Value, IsNull(frm.selected_record.Cells("item_master_ar_name").Value, ""), frm.cmb_unit_master.SelectedItem.row("unit_master_en_name"), frm.cmb_unit_master.SelectedItem.row("unit_master_ar_name"), IsNull(frm.selected_record.Cells("barcode").Value, ""), frm.txt_qty.Text, i, IsNull(frm.selected_record.Cells("item_master_id").Value, ""), IsNull(frm.selected_record.Cells("barcode_master_id").Value, 0), frm.cmb_unit_master.SelectedValue, 0, frm.txt_factor.Text, 0, "new", avg_cost, frm.selected_record.Cells("unit_master_en_name").Value)
                dst_doc.AcceptChanges()

                dg_grn_details.Refresh()

                ' Scrolls to the new last row's qty cell and opens an edit, so the user can type
                ' the quantity straight away.
                dg_grn_details.FirstDisplayedCell = dg_grn_details.Rows(dg_grn_details.Rows.Count - 1).Cells("qty")
                dg_grn_details.BeginEdit(False)

                update_grid()
                update_header()
            End If
        End If
    End Sub


    Private Sub btn_sub_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_sub_delete.Click
        If IsNothing(dg_grn_details.CurrentRow) Then
            Exit Sub
        End If
        ' After the row goes, the totals are recomputed and update_header unlocks the source
        ' combos if no lines remain.
        If MsgBox("Are you sure you want to remove selected item from Current Transfere Document ?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = Windows.Forms.DialogResult.Yes Then
            ' The bound row's DataRow is deleted (Mono's grid, told to remove the row, drops only
            ' its own); the current cell is let go first, so the edit Add opened is not written
            ' into the next line. Its tran_id is then missing from the list sent on save.
            Dim removed_row = dg_grn_details.CurrentRow.DataBoundItem
            dg_grn_details.CurrentCell = Nothing
            removed_row.Delete()
            dst_doc.AcceptChanges()
            dg_grn_details.Refresh()
            update_grid()
            update_header()
        End If
    End Sub


    ''' <summary>
    ''' Saves without changing state, so an unposted document stays "o" and a posted one keeps "p".
    ''' </summary>
    Private Sub btn_update_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_update_record.Click
        If MsgBox("Are you sure you want to save ?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = Windows.Forms.DialogResult.Yes Then
            update_inv_transfere_header()
        End If
    End Sub


    Private Sub btn_clear_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_clear_record.Click
        clear_document()
    End Sub


    ''' <summary>
    ''' Recomputes the totals after any cell edit, such as a changed qty.
    ''' </summary>
    Private Sub dg_lpo_details_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg_grn_details.CellEndEdit
        update_grid()
    End Sub


    ''' <summary>
    ''' Searches only transfer documents (type 10). The chosen reference is reloaded through the
    ''' same path as after a save.
    ''' </summary>
    Private Sub btn_find_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_find_record.Click
        Dim frm As New frm_find_transfere_doc
        frm.document_type_id = 10
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            select_transfere_document(frm.selected_record.Cells("doc_ref").Value)
        End If
    End Sub


    ' Setting ValueMember raises SelectedValueChanged on .NET but only ValueMemberChanged on Mono,
    ' hence both (here and for the to-branch).
    Private Sub cmb_branch_master_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_branch_master.SelectedValueChanged, cmb_branch_master.ValueMemberChanged
        ' The guard skips the moments while binding is being set up and SelectedValue is not yet a
        ' number.
        If IsNumeric(cmb_branch_master.SelectedValue) Then
            load_warehouse()
            load_to_branch_master()
        End If
    End Sub


    Private Sub cmb_to_branch_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_to_branch.SelectedValueChanged, cmb_to_branch.ValueMemberChanged
        If IsNumeric(cmb_to_branch.SelectedValue) Then
            load_to_warehouse()
        End If
    End Sub


    ''' <summary>
    ''' Looks up the conversion factor for the row's item and unit and writes it into the row. When
    ''' the procedure returns no row, or the factor is null, the factor falls back to 1.
    ''' </summary>
    Public Sub load_unit_item_factor(ByVal dr As DataGridViewRow)
        Try
            Dim sql As String
            sql = "load_unit_item_factor"
            Dim cmd As New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@item_master_id", dr.Cells("item_master_id").Value)
            cmd.Parameters.Add("@unit_master_id", dr.Cells("unit_master_id").Value)
            Dim da As New SqlDataAdapter(cmd)
            Dim ds = New DataSet
            da.Fill(ds, "load_unit_item_factor")
            If Not IsNothing(ds.Tables) Then
                If ds.Tables(0).Rows.Count > 0 Then
                    dr.Cells("factor").Value = IsNull(ds.Tables(0).Rows(0)("factor"), 1)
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
    ''' Only a double-click on the English unit column, and not on the header row (index -1), opens
    ''' the unit picker. The picked unit is written into the row, and then its factor is reloaded.
    ''' </summary>
    Private Sub dg_grn_details_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg_grn_details.CellDoubleClick
        If e.ColumnIndex = dg_grn_details.Columns("unit_master_en_name").Index Then
            If e.RowIndex >= 0 Then
                Dim popFind As New pop_find
                popFind.Find("select unit_master_id, unit_master_en_name", "inv_unit_master", "", "", 0, {"unit_master_en_name:Unit Name", "unit_master_id:ID"})
                Dim dr As DataGridViewRow = dg_grn_details.Rows(e.RowIndex)
                If popFind.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    dr.Cells("unit_master_id").Value = popFind.DataGridRow.Cells("unit_master_id").Value
                    dr.Cells("unit_master_en_name").Value = popFind.DataGridRow.Cells("unit_master_en_name").Value
                    load_unit_item_factor(dr)
                    dg_grn_details.EndEdit()
                    dst_doc.AcceptChanges()
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Marks the document as posted ("p") before saving, so the save sends that status. Save and
    ''' Post are then disabled; clear_document re-enables them.
    ''' </summary>
    Private Sub btn_post_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_post.Click
        If MsgBox("Are you sure you want to post to account ?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = Windows.Forms.DialogResult.Yes Then
            state = "p"
            update_inv_transfere_header()
            btn_post.Enabled = False
            btn_update_record.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Prints the current document. An unsaved one is requested with reference "0". Both date
    ''' parameters are set to the current time, and seecost is 0.
    ''' </summary>
    Private Sub btn_print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_print.Click
        Try
            Dim sql As String
            sql = "load_inv_transfere_header_report"
            Dim cmd As New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            If txt_doc_ref.Text = "" Then
                cmd.Parameters.Add("@doc_ref", "0")
            Else
                cmd.Parameters.Add("@doc_ref", txt_doc_ref.Text)
            End If
            Dim rpt As New rpt_inv_transfere_header_by_doc_ref_report
            Dim ds As New DataSet
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(ds, "load_inv_transfere_header_report")
            Dim frm_rpt As New frm_rpt_view
            rpt.SetDataSource(ds)
            frm_rpt.CrystalReportViewer1.ReportSource = rpt
            rpt.SetParameterValue("fromdate", Now.ToString)
            rpt.SetParameterValue("todate", Now.ToString)
            rpt.SetParameterValue("seecost", 0)
            frm_rpt.Show()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Reapplies the header's branch and warehouse selections once the form is on screen, in the
    ''' same order as in frm_inv_transfer_Load.
    ''' </summary>
    Private Sub frm_inv_transfer_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Not dst_doc.Tables.Count = 0 Then
            If Not dst_doc.Tables(0).Rows.Count = 0 Then
                Dim dr As DataRow = dst_doc.Tables(0).Rows(0)
                cmb_to_branch.SelectedValue = dr("to_branch_master_id")
                cmb_to_warehouse.SelectedValue = dr("to_inventory_master_id")
                cmb_branch_master.SelectedValue = dr("branch_master_id")
                cmb_warehouse.SelectedValue = dr("inventory_master_id")
            End If
        End If
    End Sub


    ''' <summary>
    ''' Reads the stored average cost of one item in one branch and warehouse, or 0 when no row
    ''' exists. SQL isnull turns a null cost into 0. If the query throws, the message is shown and
    ''' the function returns its default, 0.
    ''' </summary>
    Public Function get_item_avg_cost(ByVal item_master_id As Integer, ByVal branch_master_id As Integer, ByVal inventory_master_id As Integer) As Decimal
        Try
            Dim avg_cost As Decimal = 0
            Dim ds As New DataSet
            Dim sql As String
            sql = "select isnull(avg_cost,0) as avg_cost from  inv_item_master_cost where item_master_id=@item_master_id and inventory_master_id=@inventory_master_id and branch_master_id=@branch_master_id"
            Dim cmd As New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@item_master_id", item_master_id)
            cmd.Parameters.Add("@inventory_master_id", inventory_master_id)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(ds, "inv_item_master_cost")
            If Not IsNothing(ds) Then
                If ds.Tables.Count > 0 Then
                    If ds.Tables(0).Rows.Count > 0 Then
                        avg_cost = ds.Tables(0).Rows(0)("avg_cost")
                    End If
                End If
            End If
            Return avg_cost
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function


    ''' <summary>
    ''' Imports a purchase request raised for the destination branch. A source warehouse and a
    ''' destination branch must both be selected first.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        If cmb_warehouse.SelectedValue <= 0 Then
            MsgBox("Please select warehouse first!", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Exit Sub
        End If
        If cmb_to_branch.SelectedValue > 0 Then
            Dim frm As New frm_find_purchase_request
            frm.current_branch_id = cmb_to_branch.SelectedValue

            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The request's lines are copied in and then accepted, so the loop below sees them
                ' as unchanged rows.
                dst_doc.Tables("details").Merge(frm.dst_doc.Tables("details").Copy)
                dst_doc.AcceptChanges()
                ' The loop covers every row of details, not only the merged ones. Each tran_id is
                ' renumbered to one above the current maximum, so rows numbered 1 and 2 become 3
                ' and then 4. A row's qty moves into request_qty (12 becomes request 12, qty 0),
                ' ready for the transfer quantity to be typed in.
                For Each r As DataRow In dst_doc.Tables("details").Rows
                    r("tran_id") = get_new_tran_id()
                    r("branch_master_id") = cmb_branch_master.SelectedValue
                    r("inventory_master_id") = cmb_warehouse.SelectedValue
                    r("request_qty") = r("qty")
                    r("qty") = 0
                    r("cost") = get_item_avg_cost(r("item_master_id"), cmb_branch_master.SelectedValue, cmb_warehouse.SelectedValue)
                Next
                dst_doc.AcceptChanges()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Keeps every detail line's branch and warehouse equal to the source combos whenever either
    ''' selection changes. A missing warehouse is stored as 0. The Nothing check covers events
    ''' raised before dst_doc is first created.
    ''' </summary>
    Private Sub cmb_branch_master_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_branch_master.SelectedIndexChanged, cmb_warehouse.SelectedIndexChanged
        If Not IsNothing(dst_doc) Then
            If dst_doc.Tables.Count > 0 Then
                If dst_doc.Tables("details").Rows.Count > 0 Then
                    For Each ro As DataRow In dst_doc.Tables("details").Rows
                        ro("branch_master_id") = cmb_branch_master.SelectedValue
                        ro("inventory_master_id") = IsNull(cmb_warehouse.SelectedValue, 0)
                    Next
                    dst_doc.AcceptChanges()
                End If
            End If
        End If
    End Sub
End Class
