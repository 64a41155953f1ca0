' Drives a purchase order screen, loading an order from the database into a grid, totalling its
' lines and saving the header and lines back through stored procedures. select_PO fills dst_doc
' with three result sets (header, details, units) and binds the details table to the grid; the add
' and delete buttons change that table in memory, and update_grid recalculates the totals from it.
' update_po saves the header inside one transaction held in myTrans, then passes the same command
' to the detail routines so every line save joins that transaction. The status column on each
' detail row ("new" or "old") decides how each line is sent on save.
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Public Class frm_pu_po
    ''' <summary>
    ''' Holds the header table, the "details" table that is bound to the grid, and the "units"
    ''' table; it is replaced each time select_PO runs.
    ''' </summary>
    Dim dst_doc As DataSet
    Dim from_doc_ref As String
    Dim from_doc_type As Integer
    ''' <summary>
    ''' Set by update_po and read by the detail routines, so they can roll back the same transaction
    ''' that update_po opened.
    ''' </summary>
    Dim myTrans As SqlClient.SqlTransaction

    Sub load_branch_master()
        Try
            Dim Sql As String
            Dim adapt As SqlDataAdapter
            Dim dst_branch_master As DataSet
            Dim cmd As SqlCommand

            Sql = "load_sys_branch_master"
            ' Runs on the shared Connect connection, filtered to the current company_master_id.
            cmd = New SqlCommand(Sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@company_master_id", company_master_id)
            adapt = New SqlDataAdapter(cmd)
            dst_branch_master = New DataSet
            adapt.Fill(dst_branch_master, "load_sys_branch_master")
            'defined branch
            cmb_branch_master.DataSource = dst_branch_master.Tables("load_sys_branch_master")
            ' The display column follows the UI language, while ValueMember stays
            ' branch_master_id, so SelectedValue is the id that update_po sends.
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

    Sub update_po()
        ' An empty reference means the order has not been saved yet; this only chooses which
        ' success message is shown.
        Dim new_record As Boolean = True
        If txt_doc_ref.Text <> "" Then
            new_record = False
        End If
        Dim myCmd As SqlCommand
        System.Data.SqlClient.SqlConnection.ClearAllPools()
        myCmd = Connect.CreateCommand
        myCmd.CommandType = CommandType.StoredProcedure
        myTrans = Connect.BeginTransaction
        myCmd.Connection = Connect
        myCmd.Transaction = myTrans
        Try
            myCmd.CommandText = "update_po"

            ' InputOutput, so the procedure can return the reference it assigned. It is read back
            ' into txt_doc_ref before the detail calls, because they send txt_doc_ref.Text as
            ' their @doc_ref.
            myCmd.Parameters.Add("@doc_ref", SqlDbType.VarChar, 50).Direction = ParameterDirection.InputOutput
            myCmd.Parameters.Item("@doc_ref").Value = txt_doc_ref.Text

            ' 4 is the document type this form uses throughout: the detail rows and the find
            ' dialog use it too.
            myCmd.Parameters.Add("@document_type_id", 4)
            myCmd.Parameters.Add("@doc_date", Format(dt_doc_date.Value, date_frmt))

            myCmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)

            myCmd.Parameters.Add("@from_doc_ref", from_doc_ref)
            myCmd.Parameters.Add("@doc_description", txt_description.Text)

            myCmd.Parameters.Add("@emp_id", login_emp_id)
            myCmd.Parameters.Add("@status", "o")
            myCmd.ExecuteNonQuery()
            txt_doc_ref.Text = myCmd.Parameters.Item("@doc_ref").Value
            ' The kept line ids are sent before any line is written. The same command object is
            ' reused so these calls stay inside myTrans.
            delete_purchase_details(myCmd)
            For Each row As DataRow In dst_doc.Tables("details").Rows
                update_purchase_details(myCmd, row)
            Next

            ' This is reached only if every detail call succeeded, because each of them rethrows
            ' on failure.
            myTrans.Commit()
            If new_record = True Then
                MsgBox("Successfully Create New Purchase Order", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Else
                MsgBox("Successfully Update Current Purchase Order", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            End If

            ' Reloads the saved order, so the grid shows the tran_ids and statuses as they are
            ' stored.
            select_PO(txt_doc_ref.Text)
        Catch ex As Exception
            Try
                myTrans.Dispose()
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Catch exp As SqlException
                If myTrans.Connection IsNot Nothing Then
                    Console.WriteLine("An exception of type " + exp.GetType().ToString() + _
                    " was encountered while attempting to roll back the transaction.")
                End If
            End Try
            Console.WriteLine("An exception of type " + ex.GetType().ToString() + _
         "was encountered while inserting the data.")
            Console.WriteLine("Neither record was written to database.")
        Finally
            myTrans.Dispose()
        End Try


    End Sub
    Sub update_purchase_details(ByVal cmd As SqlClient.SqlCommand, ByVal dr As DataRow)
        Try
            ' The command still carries the previous call's parameters and CommandText, so both
            ' are reset here.
            cmd.Parameters.Clear()
            cmd.CommandText = "update_po_details"

            If dr("status") = "new" Then
                cmd.Parameters.Add("@tran_id", 0)
            Else
                cmd.Parameters.Add("@tran_id", dr("tran_id"))
            End If

            cmd.Parameters.Add("@document_type_id", 4)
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
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' Joins the tran_ids of rows whose status is "old" with commas. For example, old rows 5 and 9
    ''' plus one new row give "5,9". If there are no old rows, the String result is never assigned
    ''' and stays Nothing.
    ''' </summary>
    Function get_purchase_details_tran_id_array() As String
        For Each row As DataRow In dst_doc.Tables("details").Rows
            If row("status") = "old" Then
                If IsNothing(get_purchase_details_tran_id_array) Then
                    get_purchase_details_tran_id_array = row("tran_id")
                Else
                    get_purchase_details_tran_id_array = get_purchase_details_tran_id_array & "," & row("tran_id")
                End If
            End If
        Next
    End Function
    Sub delete_purchase_details(ByVal cmd As SqlClient.SqlCommand)
        Try
            Dim details_tran_id_array As String = get_purchase_details_tran_id_array()
            cmd.Parameters.Clear()
            cmd.CommandText = "delete_purchase_details"
            cmd.Parameters.Add("@doc_ref", txt_doc_ref.Text)
            ' When no saved lines remain, 0 is sent in place of an id list.
            If IsNothing(details_tran_id_array) Then
                cmd.Parameters.Add("@purchase_details_tran_id_array", 0)
            Else
                cmd.Parameters.Add("@purchase_details_tran_id_array", details_tran_id_array)
            End If

            cmd.ExecuteNonQuery()
        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Clears the form by reloading through select_PO with an empty reference. select_PO rebuilds
    ''' dst_doc and its "details" table, which update_grid then reads.
    ''' </summary>
    Sub clear_document()
        dst_doc = New DataSet
        txt_doc_ref.Text = ""
        txt_description.Text = ""

        select_PO("")

        cmb_branch_master.SelectedValue = 0
        update_grid()

    End Sub

    ''' <summary>
    ''' A single Fill puts every result set into dst_doc. The first one is named
    ''' load_purchase_header_po, and the adapter names the later ones by adding 1, 2 and so on.
    ''' Those two are renamed by index here, so the procedure must return at least three sets; with
    ''' fewer, the code throws and the catch shows the error.
    ''' </summary>
    Sub select_PO(ByVal doc_ref As String)
        Try
            dst_doc = New DataSet
            Dim Sql As String
            Dim adapt As SqlDataAdapter
            Dim cmd As SqlCommand
            Sql = "load_purchase_header_po"
            cmd = New SqlCommand(Sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@doc_ref", doc_ref)
            adapt = New SqlDataAdapter(cmd)
            adapt.Fill(dst_doc, "load_purchase_header_po")
            dst_doc.Tables(1).TableName = "details"
            dst_doc.Tables(2).TableName = "units"

            ' Header fields are copied only when a header row came back; otherwise the text boxes
            ' keep what they had.
            If dst_doc.Tables("load_purchase_header_po").Rows.Count > 0 Then
                Dim dr As DataRow
                dr = dst_doc.Tables("load_purchase_header_po").Rows(0)

                txt_doc_ref.Text = IsNull(dr("doc_ref"), "")
                If IsDate(dr("doc_date")) Then dt_doc_date.Value = dr("doc_date")
                txt_description.Text = IsNull(dr("doc_description"), "")
                ' The source document reference is kept in a field so that update_po can send it
                ' as @from_doc_ref.
                from_doc_ref = IsNull(dr("from_doc_ref"), Nothing)
                from_doc_type = IsNull(dr("from_doc_type"), 0)

            End If


            dg_po_details.DataSource = dst_doc
            dg_po_details.DataMember = "details"

            ' Every column is hidden and locked first. After that, only barcode, qty, buy_price
            ' and the names for the current language are shown, and only qty and buy_price are
            ' editable and tinted.
            For Each col As DataGridViewColumn In dg_po_details.Columns
                col.Visible = False
                col.ReadOnly = True
            Next

            dg_po_details.Columns("barcode").Visible = True

            dg_po_details.Columns("qty").Visible = True
            dg_po_details.Columns("qty").ReadOnly = False
            dg_po_details.Columns("qty").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)


            dg_po_details.Columns("buy_price").Visible = True
            dg_po_details.Columns("buy_price").ReadOnly = False
            dg_po_details.Columns("buy_price").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)

            If Selected_Language = "arabic" Then
                dg_po_details.Columns("item_master_ar_name").Visible = True
                dg_po_details.Columns("unit_master_ar_name").Visible = True
            Else
                dg_po_details.Columns("item_master_en_name").Visible = True
                dg_po_details.Columns("unit_master_en_name").Visible = True
            End If
            update_grid()

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Sub

    ''' <summary>
    ''' Sums qty and buy_price times qty over all detail rows. For example, rows (2.5 × 4) and (10 ×
    ''' 1) give a price total of 20 and a quantity total of 5.
    ''' </summary>
    Sub update_grid()
        Dim sum_buy_price As Decimal, sum_qty As Decimal
        For Each row As DataRow In dst_doc.Tables("details").Rows
            sum_buy_price += IsNull(row("buy_price"), 0) * IsNull(row("qty"), 0)
            sum_qty += IsNull(row("qty"), 0)
        Next
        txt_total_buy_price.Text = sum_buy_price
        txt_total_qty.Text = sum_qty
    End Sub

    Private Sub frm_pu_PO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Skips the database calls while the form is open in the designer.
        If Not DesignMode Then
            clear_document()
            load_branch_master()
        End If
    End Sub
    ''' <summary>
    ''' Returns one more than the largest tran_id in the details table. Ids 3 and 7 give 8, and an
    ''' empty table gives 1, because the Integer result starts at 0.
    ''' </summary>
    Function get_new_tran_id() As Integer
        For Each row As DataRow In dst_doc.Tables("details").Rows
            If row("tran_id") > get_new_tran_id Then get_new_tran_id = row("tran_id")
        Next
        get_new_tran_id += 1
    End Function


    Sub Add_Item(ByVal item_master_en_name As String, ByVal item_master_ar_name As String, ByVal unit_master_en_name As String, ByVal unit_master_ar_name As String, ByVal barcode As String, ByVal qty As Decimal, ByVal tran_id As Integer, ByVal item_master_id As Integer, ByVal barcode_master_id As Integer, ByVal unit_master_id As Integer, ByVal buy_price As Decimal, ByVal factor As Decimal, ByVal from_tran_id As Integer, ByVal status As String)

        ' Rows.Add() with no arguments appends a row to the bound table first, and its columns are
        ' then filled in one by one.
        Dim new_row As DataRow = dst_doc.Tables("details").Rows.Add()
        new_row("item_master_en_name") = item_master_en_name
        new_row("item_master_ar_name") = item_master_ar_name
        new_row("unit_master_en_name") = unit_master_en_name
        new_row("unit_master_ar_name") = unit_master_ar_name
        new_row("barcode") = barcode
        new_row("qty") = qty
        new_row("tran_id") = tran_id
        new_row("item_master_id") = item_master_id
        new_row("barcode_master_id") = barcode_master_id
        new_row("unit_master_id") = unit_master_id
        new_row("buy_price") = buy_price
        new_row("factor") = factor
        new_row("status") = status
        new_row("from_tran_id") = from_tran_id


    End Sub


    Private Sub btn_sub_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_sub_add.Click
        Dim frm As New frm_select_item_modifier
        frm.load_units_master()
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Not IsNothing(frm.selected_record) Then

                ' A local id keeps new rows distinct in the grid. Because the row is marked "new",
                ' it is saved with @tran_id 0 rather than this value.
                Dim tran_id As Integer = get_new_tran_id()
                Add_Item(frm.selected_record.Cells("item_master_en_name").Value,
                         IsNull(frm.selected_record.Cells("item_master_ar_name").Value, ""),
                         frm.cmb_unit_master.SelectedItem.row("unit_master_en_name"),
                         frm.cmb_unit_master.SelectedItem.row("unit_master_ar_name"),
                         IsNull(frm.selected_record.Cells("barcode").Value, ""),
                         frm.txt_qty.Text,
                         tran_id,
                         IsNull(frm.selected_record.Cells("item_master_id").Value, ""),
                         IsNull(frm.selected_record.Cells("barcode_master_id").Value, 0),
                         frm.cmb_unit_master.SelectedValue,
                         0,
                         frm.txt_factor.Text, 0,
                        "new")


                ' This marks the row Unchanged. On save, the status column, not RowState, tells
                ' new lines from saved ones.
                dst_doc.AcceptChanges()
                dg_po_details.Refresh()
                ' Scrolls the new last row's qty cell into view and opens an edit.
                dg_po_details.FirstDisplayedCell = dg_po_details.Rows(dg_po_details.Rows.Count - 1).Cells("qty")
                dg_po_details.BeginEdit(False)
                update_grid()
            End If
        End If
    End Sub

    Private Sub btn_sub_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_sub_delete.Click
        If Not IsNothing(dg_po_details.CurrentRow) Then
            If MsgBox("Are you sure you want to remove selected item from LPO ?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = Windows.Forms.DialogResult.Yes Then
                ' The bound row's DataRow is deleted (Mono's grid, told to remove the row, drops
                ' only its own); the current cell is let go first, so the edit Add opened is not
                ' written into the next line. AcceptChanges then drops it from the table. Without
                ' this, the save loop in update_po would still see the deleted row, and reading
                ' row("status") on a Deleted row throws.
                Dim removed_row = dg_po_details.CurrentRow.DataBoundItem
                ' The current cell is released before the DataRow is deleted, as the comment above
                ' explains.
                dg_po_details.CurrentCell = Nothing
                removed_row.Delete()
                dst_doc.AcceptChanges()
                dg_po_details.Refresh()
                update_grid()
            End If
        End If

    End Sub

    Private Sub btn_update_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_update_record.Click
        If MsgBox("Are you sure you want to save ?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = Windows.Forms.DialogResult.Yes Then
            update_po()
        End If
    End Sub

    Private Sub btn_clear_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_clear_record.Click
        clear_document()
    End Sub

    ''' <summary>
    ''' Recalculates the totals after each qty or buy_price edit.
    ''' </summary>
    Private Sub dg_lpo_details_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg_po_details.CellEndEdit
        update_grid()
    End Sub

    Private Sub btn_find_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_find_record.Click
        Dim frm As New frm_find_purchase_doc
        ' Limits the search to the same document type that this form saves.
        frm.document_type_id = 4
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            select_PO(frm.selected_record.Cells("doc_ref").Value)
        End If
    End Sub

    Private Sub btn_delete_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_delete_record.Click

    End Sub

End Class
