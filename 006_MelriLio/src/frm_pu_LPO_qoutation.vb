' Edits a purchase quotation (document type 3) whose lines are copied from an order document (type
' 2). On load, clear_document calls select_LPOQ, which replaces the shared dst_doc DataSet with a
' "header" and a "details" table and binds the grid to details. Choosing an order through
' btn_load_lpo runs select_LPO, which swaps the order's lines into that details table. Saving runs
' update_LPOq, which writes the header and then each line through update_LPOQ_details inside one
' transaction, and then reloads the saved document. Any code that reads dst_doc must run after
' select_LPOQ has built it.
Imports System.Data.SqlClient
Public Class frm_pu_LPO_qoutation
    ''' <summary>
    ''' Replaced by every select_LPOQ call; select_LPO, calculate_amt_from_grid and update_LPOq all
    ''' read its "details" table, which is also the grid's DataMember.
    ''' </summary>
    Dim dst_doc As DataSet
    ''' <summary>
    ''' Opened by update_LPOq and shared with update_LPOQ_details, which rolls it back when a line
    ''' fails to save.
    ''' </summary>
    Dim myTrans As SqlClient.SqlTransaction

    Private Sub frm_pu_LPO_qoutation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If Me.DesignMode = True Then
            Exit Sub
        End If
        ' clear_document runs first because it creates dst_doc; the branch and supplier lists are
        ' bound only after it.
        clear_document()
        load_branch_master()
        load_supplier_master()

        ' The reference is empty after clear_document, so the branch is reset to 0 here.
        If txt_lpo_doc_ref.Text = "" Then cmb_branch_master.SelectedValue = 0
    End Sub
    ''' <summary>
    ''' Binds branches from a stored procedure, showing Arabic or English names by
    ''' Selected_Language, with branch_master_id as the value that SelectedValue assignments
    ''' elsewhere must match.
    ''' </summary>
    Sub load_branch_master()
        Try
            Dim cmd_text As String = "load_sys_branch_master"
            Dim cmd As SqlClient.SqlCommand
            cmd = New SqlClient.SqlCommand(cmd_text, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmd)
            Dim dataset As DataSet = New DataSet()
            da.Fill(dataset, "load_sys_branch_master")
            cmb_branch_master.DataSource = dataset.Tables("load_sys_branch_master")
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
    ''' Same pattern for suppliers; it is run again after the supplier dialog closes so that new
    ''' suppliers appear.
    ''' </summary>
    Sub load_supplier_master()
        Try
            Dim cmd_text As String = "load_pu_supplier_master"
            Dim cmd As SqlClient.SqlCommand
            cmd = New SqlClient.SqlCommand(cmd_text, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmd)
            Dim dataset As DataSet = New DataSet()
            da.Fill(dataset, "load_pu_supplier_master")
            cmb_supplier.DataSource = dataset.Tables("load_pu_supplier_master")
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
    Sub update_LPOq()
        ' An empty reference means a new document; this flag picks the success message and whether
        ' the reference is blanked after a failure.
        Dim new_status As Boolean = True
        If txt_doc_ref.Text = "" Then
            new_status = True
        Else
            new_status = False
        End If


        SqlConnection.ClearAllPools()
        Dim cmd As SqlClient.SqlCommand
        cmd = Connect.CreateCommand
        cmd.CommandType = CommandType.StoredProcedure
        ' Every command on Connect must be enlisted in this transaction, as the next lines do, or
        ' SqlClient throws when it executes.
        myTrans = Connect.BeginTransaction
        cmd.Connection = Connect
        cmd.Transaction = myTrans
        Try
            cmd.CommandText = "update_lpoq"
            ' InputOutput lets the procedure return the reference, so a new quotation sends "" and
            ' gets back its assigned reference.
            cmd.Parameters.Add("@doc_ref", SqlDbType.VarChar, 50).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@doc_ref").Value = txt_doc_ref.Text
            ' Type 3 marks a quotation, matching the find dialog used by btn_find_record; orders
            ' use type 2.
            cmd.Parameters.Add("@document_type_id", 3)
            cmd.Parameters.Add("@doc_date", dt_doc_date.Value)
            cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
            cmd.Parameters.Add("@from_doc_ref", txt_lpo_doc_ref.Text)
            cmd.Parameters.Add("@doc_description", txt_description.Text)

            cmd.Parameters.Add("@emp_id", login_emp_id)
            cmd.Parameters.Add("@status", "o")
            cmd.Parameters.Add("@supplier_id", cmb_supplier.SelectedValue)


            cmd.ExecuteNonQuery()
            ' The returned reference must be in the textbox before the lines are saved, because
            ' update_LPOQ_details reads it from there. Setting it also disables btn_load_lpo
            ' through txt_doc_ref_TextChanged.
            txt_doc_ref.Text = cmd.Parameters("@doc_ref").Value

            ' The same command object is reused for each line; update_LPOQ_details clears the
            ' header parameters before adding its own.
            For Each ro As DataRow In dst_doc.Tables("details").Rows
                update_LPOQ_details(cmd, ro)
            Next


            ' Commit happens only after every line is written; a failing line rolls back inside
            ' the helper and rethrows into the Catch below.
            myTrans.Commit()
            If new_status = True Then
                MsgBox("Successfully Create New LPOQ", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Else
                MsgBox("Successfully Update Current LPOQ", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            End If

            ' Reloading from the database replaces dst_doc, so the grid shows the rows as stored.
            select_LPOQ(txt_doc_ref.Text)
        Catch ex As Exception
            ' A new document's returned reference is cleared so that the next save again counts as
            ' a create.
            If new_status = True Then txt_doc_ref.Text = ""
            Try
                myTrans.Dispose()
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Catch ex2 As SqlException
                If Not myTrans.Connection Is Nothing Then
                    Console.WriteLine("An exception of type " _
                   + ex2.GetType().ToString() _
                   + " was encountered while attempting to roll back the transaction.")
                End If
            End Try

            Console.WriteLine("An exception of type " _
             + ex.GetType().ToString() _
             + "was encountered while inserting the data.")
            Console.WriteLine("Neither record was written to database.")
        Finally
            myTrans.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Saves one grid row with the caller's command and transaction. actual_price is taken from the
    ''' editable supplier_price column, and rows copied from an order arrive with tran_id 0.
    ''' </summary>
    Sub update_LPOQ_details(ByVal cmd As SqlClient.SqlCommand, ByVal dr As DataRow)
        Try

            cmd.Parameters.Clear()
            cmd.CommandText = "update_lpoq_details"
            cmd.Parameters.Add("@tran_id", dr("tran_id"))
            cmd.Parameters.Add("@document_type_id", 3)
            cmd.Parameters.Add("@doc_ref", txt_doc_ref.Text)
            cmd.Parameters.Add("@item_master_id", dr("item_master_id"))
            cmd.Parameters.Add("@barcode_master_id", dr("barcode_master_id"))
            cmd.Parameters.Add("@barcode", dr("barcode"))

            cmd.Parameters.Add("@unit_master_id", dr("unit_master_id"))
            cmd.Parameters.Add("@factor", dr("factor"))
            cmd.Parameters.Add("@buy_price", dr("buy_price"))
            cmd.Parameters.Add("@actual_price", dr("supplier_price"))
            cmd.Parameters.Add("@qty", dr("qty"))
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            ' The rollback and rethrow make update_LPOq skip its Commit and report the failure.
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Resets the form and reloads dst_doc through select_LPOQ with an empty reference. dt_doc_date
    ''' is not reset here, only the order date.
    ''' </summary>
    Sub clear_document()
        txt_doc_ref.Text = ""
        txt_description.Text = ""
        txt_lpo_doc_ref.Text = ""
        dt_lpo_doc_date.Value = Now
        select_LPOQ("")
        cmb_branch_master.SelectedValue = 0
        calculate_amt_from_grid()

    End Sub
    ''' <summary>
    ''' Hides and locks every column, then shows the barcode, quantity, price and language-specific
    ''' name columns. Only supplier_price stays editable, and it is tinted so it stands out.
    ''' </summary>
    Sub update_grid_columns()
        For Each cul As DataGridViewColumn In dg_lpo_details.Columns
            cul.Visible = False
            cul.ReadOnly = True

        Next
        dg_lpo_details.Columns("barcode").Visible = True
        dg_lpo_details.Columns("qty").Visible = True
        dg_lpo_details.Columns("buy_price").Visible = True
        dg_lpo_details.Columns("supplier_price").Visible = True

        dg_lpo_details.Columns("supplier_price").ReadOnly = False
        dg_lpo_details.Columns("supplier_price").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)


        If Selected_Language = "arabic" Then
            dg_lpo_details.Columns("item_master_ar_name").Visible = True
            dg_lpo_details.Columns("unit_master_ar_name").Visible = True

        Else
            dg_lpo_details.Columns("item_master_en_name").Visible = True
            dg_lpo_details.Columns("unit_master_en_name").Visible = True



        End If
    End Sub
    ''' <summary>
    ''' Loads an order's header and lines. The lines replace the rows in the existing dst_doc
    ''' details table, so select_LPOQ must have built that table first.
    ''' </summary>
    Sub select_LPO(ByVal doc_ref As String)
        Try
            Dim ds_LPO As DataSet = New DataSet

            Dim cmd_text As String = "load_purchase_header_lpo"
            Dim cmd As SqlClient.SqlCommand
            cmd = New SqlClient.SqlCommand(cmd_text, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@doc_ref", doc_ref)
            Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmd)

            da.Fill(ds_LPO, "load_purchase_header_lpo")
            'table 0 is the header, table 1 the details
            dst_doc.Tables("details").Rows.Clear()

            ' Merge copies the rows by column name; with the default schema action, any columns
            ' missing from details are added.
            dst_doc.Tables("details").Merge(ds_LPO.Tables(1))
            If ds_LPO.Tables(0).Rows.Count > 0 Then
                Dim dr As DataRow = ds_LPO.Tables(0).Rows(0)
                txt_lpo_doc_ref.Text = IsNull(dr("doc_ref"), "")
                If IsDate(dr("doc_date")) Then
                    dt_lpo_doc_date.Value = dr("doc_date")
                End If
                ' Only the branch is copied from the order header; the supplier is left as chosen.
                cmb_branch_master.SelectedValue = dr("branch_master_id")


            End If
            ' Zeroing tran_id turns the copied order lines into new quotation lines when they are
            ' saved.
            For Each row_dt As DataRow In dst_doc.Tables("details").Rows
                row_dt("tran_id") = 0
            Next
            dg_lpo_details.DataSource = dst_doc
            dg_lpo_details.DataMember = "details"
            Me.update_grid_columns()
            Me.calculate_amt_from_grid()

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Expects two result sets: the first is renamed "header" and the second "details". If the
    ''' second is absent, Tables(1) throws and the error is shown.
    ''' </summary>
    Sub select_LPOQ(ByVal doc_ref As String)
        Try


            dst_doc = New DataSet
            Dim cmd_text As String = "load_purchase_header_lpoq"
            Dim cmd As SqlClient.SqlCommand
            cmd = New SqlClient.SqlCommand(cmd_text, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@doc_ref", doc_ref)
            Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmd)

            da.Fill(dst_doc, "load_purchase_header_lpoq")
            dst_doc.Tables(0).TableName = "header"
            dst_doc.Tables(1).TableName = "details"

            If dst_doc.Tables("header").Rows.Count > 0 Then

                Dim dr As DataRow = dst_doc.Tables("header").Rows(0)
                txt_doc_ref.Text = IsNull(dr("doc_ref"), "")
                If IsDate(dr("doc_date")) Then
                    dt_doc_date.Value = dr("doc_date")
                End If
                txt_description.Text = IsNull(dr("doc_description"), "")
                ' Filling the order reference fires its TextChanged handler, which resets the
                ' branch when the reference is empty.
                txt_lpo_doc_ref.Text = IsNull(dr("from_doc_ref"), Nothing)
                ' A null supplier becomes 0.
                cmb_supplier.SelectedValue = IsNull(dr("supplier_id"), 0)


            End If
            ' Rebinding is needed because dst_doc is now a new DataSet.
            dg_lpo_details.DataSource = dst_doc
            dg_lpo_details.DataMember = "details"
            Me.update_grid_columns()
            Me.calculate_amt_from_grid()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Sub


    ''' <summary>
    ''' Sums buy_price × qty, not supplier_price, with nulls counted as 0. For rows (2.5, 4) and
    ''' (10, 1) the amount is 20 and the quantity is 5.
    ''' </summary>
    Sub calculate_amt_from_grid()
        If IsNothing(dst_doc.Tables("details")) Then
            txt_total_standard_price.Text = 0
            txt_total_qty.Text = 0

            Exit Sub
        End If
        Dim total_amount As Decimal, total_qty As Decimal
        For Each itm As DataRow In dst_doc.Tables("details").Rows
            total_amount += IsNull(itm("buy_price"), 0) * IsNull(itm("qty"), 0)

            total_qty += IsNull(itm("qty"), 0)
        Next
        txt_total_standard_price.Text = total_amount
        txt_total_qty.Text = total_qty
    End Sub

    ''' <summary>
    ''' Saving needs a chosen order and at least one grid row, then a Yes to the confirmation.
    ''' </summary>
    Private Sub btn_update_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_update_record.Click
        If txt_lpo_doc_ref.Text = "" Then
            MsgBox("Please,select LPO document and enter supplier prices", MsgBoxStyle.OkOnly, MessageBoxIcon.Exclamation)
            btn_load_lpo.Focus()
            Exit Sub
        ElseIf dg_lpo_details.Rows.Count = 0 Then
            MsgBox("sorry,you can not save local purchase order quotation without items details !", MsgBoxStyle.OkOnly, MessageBoxIcon.Exclamation)
            Exit Sub

        End If
        If MsgBox("Are you sure you want to save ?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = Windows.Forms.DialogResult.Yes Then
            update_LPOq()
        End If

    End Sub

    Private Sub btn_clear_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_clear_record.Click
        clear_document()

    End Sub

    ''' <summary>
    ''' Totals are recomputed after each edit so they follow changes to the grid.
    ''' </summary>
    Private Sub dg_lpo_details_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg_lpo_details.CellEndEdit


        calculate_amt_from_grid()


    End Sub

    ''' <summary>
    ''' Searches quotations (type 3) and loads the chosen one by its doc_ref.
    ''' </summary>
    Private Sub btn_find_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_find_record.Click
        Dim f = New frm_find_purchase_doc
        f.document_type_id = 3
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then

            select_LPOQ(f.selected_record.Cells("doc_ref").Value)
        End If

    End Sub

    ''' <summary>
    ''' The dialog is modal, so the list reloads only after it closes.
    ''' </summary>
    Private Sub btn_add_supplier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_add_supplier.Click
        Dim f = New frm_pu_supplier_master
        f.ShowDialog()
        load_supplier_master()
    End Sub

    ''' <summary>
    ''' Opens a lookup over pu_supplier_master and selects the chosen row's supplier_id in the
    ''' combo.
    ''' </summary>
    Private Sub btn_find_supplier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_find_supplier.Click
        Dim f = New pop_find
        f.Find("select supplier_id,supplier_name_en,supplier_name_ar", "pu_supplier_master", "", "", 0, {"supplier_id:ID", "supplier_name_en:supplier Name", "supplier_name_ar:Other Name"})
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            cmb_supplier.SelectedValue = f.DataGridRow.Cells("supplier_id").Value
        End If
    End Sub

    ''' <summary>
    ''' Clearing the order reference also resets the branch to 0.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_lpo_doc_ref.TextChanged
        If txt_lpo_doc_ref.Text = "" Then cmb_branch_master.SelectedValue = 0

    End Sub

    ''' <summary>
    ''' Searches orders (type 2) with rd_post_doc checked and copies the chosen order into this
    ''' quotation.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_load_lpo.Click
        Dim f = New frm_find_purchase_doc
        f.document_type_id = 2
        f.rd_post_doc.Checked = True
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then

            select_LPO(f.selected_record.Cells("doc_ref").Value)
        End If
    End Sub

    ''' <summary>
    ''' Once a quotation has a reference, its source order can no longer be changed, so the load
    ''' button is disabled.
    ''' </summary>
    Private Sub txt_doc_ref_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt_doc_ref.TextChanged
        If txt_doc_ref.Text = "" Then
            btn_load_lpo.Enabled = True
        Else
            btn_load_lpo.Enabled = False

        End If
    End Sub
End Class
