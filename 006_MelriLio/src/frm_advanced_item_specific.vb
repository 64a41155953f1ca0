' Edits one goods receipt note, document type 5, whose header, detail lines and units come back as
' three result sets from a stored procedure into the shared dst_doc DataSet. select_grn must fill
' dst_doc's "details" table before the other methods can read it; after that, the grid edits those
' rows in place and update_grid recomputes the totals. Saving runs inside myTrans, in this order:
' the header, then deleting stored lines that are no longer listed, then writing each remaining
' line. After the save, the document is reloaded. Branch and supplier combo boxes supply the IDs
' sent with the header.
Imports System.Data.SqlClient
Public Class frm_advanced_item_specific
    ''' <summary>
    ''' Holds the loaded document: the header table, "details" (bound to the grid) and "units". Each
    ''' call to select_grn replaces it.
    ''' </summary>
    Dim dst_doc As DataSet
    Dim from_doc_ref As String
    Dim from_doc_type As Integer

    ''' <summary>
    ''' Kept at class level so the detail helpers, which get only the command, can roll back the
    ''' same transaction that update_grn began.
    ''' </summary>
    Private myTrans As SqlTransaction
    Public Sub load_branch_master()
        Try
            Dim str As String
            Dim cmd As SqlCommand
            str = "load_sys_branch_master"
            cmd = New SqlCommand(str, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@company_master_id", company_master_id)
            Dim da As New SqlDataAdapter(cmd)
            Dim ds As New DataSet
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
    Sub update_grn()
        ' Decided before the save, because the InputOutput @doc_ref later overwrites txt_doc_ref
        ' and a new document would no longer look new.
        Dim new_record As Boolean = True
        If txt_doc_ref.Text = "" Then
            new_record = True
        Else
            new_record = False
        End If
        SqlConnection.ClearAllPools()
        Dim cmd As SqlCommand
        cmd = Connect.CreateCommand
        cmd.CommandType = CommandType.StoredProcedure
        myTrans = Connect.BeginTransaction
        cmd.Connection = Connect
        cmd.Transaction = myTrans
        Try
            cmd.CommandText = "update_grn"
            cmd.Parameters.Add("@doc_ref", SqlDbType.VarChar, 50).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@doc_ref").Value = txt_doc_ref.Text

            cmd.Parameters.Add("@document_type_id", 5)
            cmd.Parameters.Add("@doc_date", dt_doc_date.Value)
            cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
            cmd.Parameters.Add("@from_doc_ref", from_doc_ref)
            cmd.Parameters.Add("@doc_description", txt_description.Text)
            cmd.Parameters.Add("@emp_id", login_emp_id)
            cmd.Parameters.Add("@status", "o")
            cmd.Parameters.Add("@supplier_id", cmb_supplier.SelectedValue)

            cmd.ExecuteNonQuery()
            txt_doc_ref.Text = cmd.Parameters("@doc_ref").Value

            ' Stored lines missing from the list are deleted first, then every remaining grid row
            ' is inserted or updated on the same command and transaction.
            delete_purchase_details(cmd)
            For Each dr As DataRow In dst_doc.Tables("details").Rows
                update_purchase_details(cmd, dr)
            Next

            myTrans.Commit()
            If new_record Then
                MsgBox("Successfully Create New Goods Reeceipt Note", MsgBoxStyle.OkOnly)
            Else
                MsgBox("Successfully Update Current Goods Reeceipt Note", MsgBoxStyle.OkOnly)
            End If
            ' Reloads what was stored, so the grid and totals reflect the database after the
            ' commit.
            select_grn(txt_doc_ref.Text)
        Catch ex As Exception
            Try
                myTrans.Dispose()
                MsgBox(ex.Message, MsgBoxStyle.OkOnly)
            Catch ex2 As SqlException
                If myTrans.Connection IsNot Nothing Then

                    Console.WriteLine(("An exception of type " + ex2.GetType.ToString + " was encountered while attempting to roll back the transaction."))
                End If
            End Try

            Console.WriteLine(("An exception of type " + ex.GetType.ToString + "was encountered while inserting the data."))
            Console.WriteLine("Neither record was written to database.")
        Finally
            myTrans.Dispose()
        End Try


    End Sub

    ''' <summary>
    ''' Reuses the caller's command, so its parameters are cleared first. Rows marked "new" send
    ''' tran_id 0; the local number from get_new_tran_id is never sent. Other rows send their stored
    ''' tran_id so the procedure can match them.
    ''' </summary>
    Sub update_purchase_details(ByVal cmd As SqlCommand, ByVal dr As DataRow)
        Try
            cmd.Parameters.Clear()

            cmd.CommandText = "update_grn_details"
            If dr("status") = "new" Then
                cmd.Parameters.Add("@tran_id", 0)
            Else
                cmd.Parameters.Add("@tran_id", dr("tran_id"))
            End If

            cmd.Parameters.Add("@document_type_id", 5)
            cmd.Parameters.Add("@doc_ref", txt_doc_ref.Text)

            cmd.Parameters.Add("@item_master_id", dr("item_master_id"))
            cmd.Parameters.Add("@barcode_master_id", dr("barcode_master_id"))
            cmd.Parameters.Add("@barcode", dr("barcode"))
            cmd.Parameters.Add("@unit_master_id", dr("unit_master_id"))
            cmd.Parameters.Add("@factor", dr("factor"))
            cmd.Parameters.Add("@buy_price", dr("buy_price"))
            cmd.Parameters.Add("@qty", dr("qty"))

            cmd.ExecuteNonQuery()
        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try


    End Sub
    ''' <summary>
    ''' Joins the tran_ids of "old" rows with commas, and the String result starts as Nothing. For
    ''' example, old rows 12 and 15 plus a new row 16 give "12,15". With no old rows the result
    ''' stays Nothing.
    ''' </summary>
    Function get_purchase_details_tran_id_array() As String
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
    ''' Sends the list of stored line IDs still present with the document reference. When none
    ''' remain, the list parameter is 0 instead of a string.
    ''' </summary>
    Sub delete_purchase_details(ByVal cmd As SqlCommand)
        Try
            Dim details_tran_id_array As String
            details_tran_id_array = get_purchase_details_tran_id_array()

            cmd.Parameters.Clear()
            cmd.CommandText = "delete_purchase_details"
            cmd.Parameters.Add("@doc_ref", txt_doc_ref.Text)
            If IsNothing(details_tran_id_array) Then
                cmd.Parameters.Add("@purchase_details_tran_id_array", 0)
            Else
                cmd.Parameters.Add("@purchase_details_tran_id_array", details_tran_id_array)
            End If
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Loading with an empty reference still returns the table layouts, so the grid is rebound to
    ''' an empty "details" table and the totals reset.
    ''' </summary>
    Sub clear_document()
        dst_doc = New DataSet
        txt_doc_ref.Text = ""
        txt_description.Text = ""
        select_grn("")

        cmb_branch_master.SelectedValue = 0

        update_grid()

    End Sub
    ''' <summary>
    ''' Expects three result sets. The adapter names the first after the given table name and the
    ''' next ones by suffix, so they are renamed by position; fewer sets make Tables(2) throw, which
    ''' the Catch reports.
    ''' </summary>
    Sub select_grn(ByVal doc_ref As String)

        Try
            dst_doc = New DataSet
            Dim str As String
            str = "load_purchase_header_grn"
            Dim cmd As New SqlCommand(str, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@doc_ref", doc_ref)
            Dim da As New SqlDataAdapter(cmd)

            da.Fill(dst_doc, "load_purchase_header_grn")
            dst_doc.Tables(1).TableName = "details"
            dst_doc.Tables(2).TableName = "units"
            ' With no header row, the fields keep their earlier values, but the grid still binds
            ' to the returned tables.
            If dst_doc.Tables("load_purchase_header_grn").Rows.Count > 0 Then

                Dim dr As DataRow = dst_doc.Tables("load_purchase_header_grn").Rows(0)
                txt_doc_ref.Text = IsNull(dr("doc_ref"), "")
                If IsDate(dr("doc_date")) Then dt_doc_date.Value = dr("doc_date")
                txt_description.Text = IsNull(dr("doc_description"), "")
                from_doc_ref = IsNull(dr("from_doc_ref"), Nothing)
                from_doc_type = IsNull(dr("from_doc_type"), 0)

                cmb_supplier.SelectedValue = dr("supplier_id")

            End If

            dg_grn_details.DataSource = dst_doc
            dg_grn_details.DataMember = "details"
            ' Every column is first hidden and made read-only. Then only barcode, qty, buy_price
            ' and the name columns for the current language are shown, with qty and buy_price
            ' editable and tinted.
            For Each dgc As DataGridViewColumn In dg_grn_details.Columns
                dgc.Visible = False
                dgc.ReadOnly = True
            Next
            dg_grn_details.Columns("barcode").Visible = True
            dg_grn_details.Columns("qty").Visible = True
            dg_grn_details.Columns("qty").ReadOnly = False
            dg_grn_details.Columns("qty").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)


            dg_grn_details.Columns("buy_price").Visible = True
            dg_grn_details.Columns("buy_price").ReadOnly = False
            dg_grn_details.Columns("buy_price").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)
            If Selected_Language = "arabic" Then
                dg_grn_details.Columns("item_master_ar_name").Visible = True
                dg_grn_details.Columns("unit_master_ar_name").Visible = True
            Else
                dg_grn_details.Columns("item_master_en_name").Visible = True
                dg_grn_details.Columns("unit_master_en_name").Visible = True
            End If

            update_grid()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Sums buy_price × qty and qty over the detail rows. For example, rows (2.5, 4) and (10, 1)
    ''' give a total price of 20 and a quantity of 5.
    ''' </summary>
    Sub update_grid()
        Dim sum_buy_price As Decimal
        Dim sum_qty As Decimal
        For Each dr As DataRow In dst_doc.Tables("details").Rows
            sum_buy_price += IsNull(dr("buy_price"), 0) * IsNull(dr("qty"), 0)
            sum_qty += IsNull(dr("qty"), 0)
        Next
        txt_total_buy_price.Text = sum_buy_price
        txt_total_qty.Text = sum_qty
    End Sub
    Private Sub frm_advanced_item_specific_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Not Me.DesignMode Then
            ' Runs before the combos are bound, so dst_doc and the grid exist before any other
            ' handler reads them.
            clear_document()
            load_branch_master()
            load_supplier_master()
        End If

    End Sub
    ''' <summary>
    ''' The function's return value starts at 0 and becomes the largest tran_id plus one. For
    ''' example, IDs 3, 7 and 5 give 8, and an empty table gives 1. This keeps new lines distinct in
    ''' the grid only; update_purchase_details sends 0 for them.
    ''' </summary>
    Function get_new_tran_id() As Integer
        For Each dr As DataRow In dst_doc.Tables("details").Rows
            If dr("tran_id") > get_new_tran_id Then get_new_tran_id = dr("tran_id")
        Next
        get_new_tran_id += 1
    End Function
    ''' <summary>
    ''' Appends a row to "details" and sets its columns from the arguments; the status decides later
    ''' whether the save inserts or updates it.
    ''' </summary>
    Sub Add_Item(ByVal item_master_en_name As String, ByVal item_master_ar_name As String, ByVal unit_master_en_name As String, ByVal unit_master_ar_name As String, ByVal barcode As String, ByVal qty As Decimal, ByVal tran_id As Integer, ByVal item_master_id As Integer, ByVal barcode_master_id As Integer, ByVal unit_master_id As Integer, ByVal buy_price As Decimal, ByVal factor As Decimal, ByVal from_tran_id As Integer, ByVal status As String)
        Dim dr As DataRow = dst_doc.Tables("details").Rows.Add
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
    End Sub
    Private Sub btn_sub_add_Click(sender As Object, e As EventArgs) Handles btn_sub_add.Click
        Dim frm As New frm_select_item_modifier
        If frm.ShowDialog = DialogResult.OK Then
            If Not IsNothing(frm.selected_record) Then
                Dim new_tran_id As Integer = get_new_tran_id()
                ' A line added here gets buy price 0, from_tran_id 0 and status "new", with
                ' quantity and factor taken from the dialog's text boxes.
                Add_Item(frm.selected_record.Cells("item_master_en_name").Value, IsNull(frm.selected_record.Cells("item_master_ar_name").Value, ""), frm.cmb_unit_master.SelectedItem.row("unit_master_en_name"), frm.cmb_unit_master.SelectedItem.row("unit_master_ar_name"), IsNull(frm.selected_record.Cells("barcode").Value, ""), frm.txt_qty.Text, new_tran_id, IsNull(frm.selected_record.Cells("item_master_id").Value, ""), IsNull(frm.selected_record.Cells("barcode_master_id").Value, 0), frm.cmb_unit_master.SelectedValue, 0, frm.txt_factor.Text, 0, "new")
                ' Marks the added row unchanged, so the DataSet records no pending row changes.
                dst_doc.AcceptChanges()
                dg_grn_details.Refresh()
                ' Scrolls to the new last row's qty cell and opens it for editing so the quantity
                ' can be typed straight away.
                dg_grn_details.FirstDisplayedCell = dg_grn_details.Rows(dg_grn_details.Rows.Count - 1).Cells("qty")
                dg_grn_details.BeginEdit(False)
                update_grid()
            End If


        End If


    End Sub


    Private Sub btn_sub_delete_Click(sender As Object, e As EventArgs) Handles btn_sub_delete.Click
        If IsNothing(dg_grn_details.CurrentRow) Then
        Else
            If MsgBox("Are you sure you want to remove selected item from Current GRN ?", MsgBoxStyle.YesNo) = DialogResult.Yes Then
                ' The bound row's DataRow is deleted (Mono's grid, told to remove the row, drops
                ' only its own); the current cell is let go first, so the edit Add opened is not
                ' written into the next line. Once accepted, a removed "old" row's tran_id drops
                ' out of the list sent to delete_purchase_details.
                Dim removed_row = dg_grn_details.CurrentRow.DataBoundItem
                dg_grn_details.CurrentCell = Nothing
                removed_row.Delete()
                dst_doc.AcceptChanges()
                dg_grn_details.Refresh()
                update_grid()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Saving only happens after confirmation; update_grn reports its own success or error.
    ''' </summary>
    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click
        If MsgBox("Are you sure you want to save ?", MsgBoxStyle.YesNo) = DialogResult.Yes Then
            update_grn()
        End If

    End Sub

    Private Sub btn_clear_record_Click(sender As Object, e As EventArgs) Handles btn_clear_record.Click
        clear_document()

    End Sub

    ''' <summary>
    ''' Totals are recomputed after every cell edit, so quantity or price changes show at once.
    ''' </summary>
    Private Sub dg_lpo_details_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg_grn_details.CellEndEdit
        update_grid()

    End Sub

    ''' <summary>
    ''' The search dialog is limited to document type 5, the type this form saves, and the chosen
    ''' reference is loaded through select_grn.
    ''' </summary>
    Private Sub btn_find_record_Click(sender As Object, e As EventArgs) Handles btn_find_record.Click
        Dim frm As New frm_find_purchase_doc
        frm.document_type_id = 5
        If frm.ShowDialog = DialogResult.OK Then
            select_grn(frm.selected_record.Cells("doc_ref").Value)
        End If
    End Sub

    Sub load_supplier_master()
        Try
            Dim str As String
            Dim cmd As SqlCommand
            str = "load_pu_supplier_master"
            cmd = New SqlCommand(str, Connect)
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
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Remembers the selected supplier, opens the supplier maintenance form, then rebinds the list
    ''' and restores the selection. If nothing numeric was selected, it restores 0.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim selected_supplier_id As Integer
        If IsNumeric(cmb_supplier.SelectedValue) Then selected_supplier_id = cmb_supplier.SelectedValue
        Dim frm As New frm_pu_supplier_master()
        frm.ShowDialog()
        load_supplier_master()
        cmb_supplier.SelectedValue = selected_supplier_id
    End Sub

    ''' <summary>
    ''' Each field entry is "column:caption". After a pick, the supplier list is reloaded so a newly
    ''' found supplier can be selected by its ID.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim f As New pop_find
        Dim fields() As String = {
      "supplier_id:ID",
      "supplier_name_en:supplier Name",
      "supplier_name_ar:Other Name"}
        f.Find("select supplier_id,supplier_name_en,supplier_name_ar", "pu_supplier_master", "", "", 0, fields)
        If f.ShowDialog() = DialogResult.OK Then
            load_supplier_master()
            cmb_supplier.SelectedValue = f.DataGridRow.Cells("supplier_id").Value
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

    End Sub
End Class
