' Edits stock allocation documents, document type 10, in a form with a header (branch, date and
' description) and a grid of item lines, all held in the DataSet dst_doc. select_Pinv loads one
' document's header, details and unit tables from a single stored procedure and binds details to
' the grid. The add, edit and delete buttons change those rows in memory only. Saving or posting
' runs update_inv_stock_allocation_header, which opens a transaction on the shared Connect
' connection, writes the header, removes stored lines no longer listed and writes each line; when
' posting it also updates on-hand stock, and then it commits. doc_id and doc_ref carry the current
' document between these calls, and myTrans is shared with the helpers that run inside the
' transaction.
Imports System.Data
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports MelriLio.connection

Public Class frm_inv_stock_allocation
    ''' <summary>
    ''' After select_Pinv this holds the tables header, details and unit; clear_document and
    ''' select_Pinv both replace it with a new DataSet.
    ''' </summary>
    Dim dst_doc As DataSet
    ''' <summary>
    ''' Sent with the header and with every detail row, and handed to the find form so it offers
    ''' only documents of this type.
    ''' </summary>
    Dim document_type_id As Integer = 10 ' stock allocation
    Dim doc_id As Integer
    ''' <summary>
    ''' Reference returned by the save procedure; it is reset to an empty string when a save fails.
    ''' </summary>
    Dim doc_ref As String
    ''' <summary>
    ''' Transaction of the save in progress. The detail, on-hand and payment helpers read it from
    ''' this field rather than from a parameter, so they can run only while
    ''' update_inv_stock_allocation_header has it open.
    ''' </summary>
    Dim myTrans As SqlClient.SqlTransaction

    Public Sub load_branch_master()
        Try
            Dim str As String = "load_sys_branch_master"
            Dim cmd As New SqlCommand(str, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@company_master_id", mymodule.company_master_id)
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
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the company's system parameters through the caller's command, clearing its parameters
    ''' and overwriting its CommandText and CommandType first. It then picks this branch's rows by
    ''' sys_parameter_id and returns Nothing, after a message, when a required value is 0.
    ''' </summary>
    Function get_inventory_parameters(cmd As SqlCommand, company_master_id As Integer, branch_master_id As Integer) As invnetory_parameteres
        Try

            Dim ds As New DataSet
            Dim invnetory_parameteres = New invnetory_parameteres
            cmd.Parameters.Clear()

            cmd.CommandText = "get_company_sys_parameter_value"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@company_master_id", mymodule.company_master_id)
            Dim da_sys_parameters As New SqlDataAdapter(cmd)
            da_sys_parameters.Fill(ds, "get_company_sys_parameter_value")

            ' Select returns every matching row and element 0 is taken. If no row matches, that
            ' index throws, the Catch shows the exception and the function returns Nothing. A null
            ' value becomes 0 through IsNull.
            invnetory_parameteres.closing_inventory_period_id = IsNull(ds.Tables(0).Select("branch_master_id=" & branch_master_id & " and sys_parameter_id=4")(0)("value"), 0)
            invnetory_parameteres.cost_of_sales_acc_id = IsNull(ds.Tables(0).Select("branch_master_id=" & branch_master_id & " and sys_parameter_id=11")(0)("value"), 0)
            invnetory_parameteres.inventory_acc_id = IsNull(ds.Tables(0).Select("branch_master_id=" & branch_master_id & " and sys_parameter_id=12")(0)("value"), 0)
            invnetory_parameteres.purchase_acc_id = IsNull(ds.Tables(0).Select("branch_master_id=" & branch_master_id & " and sys_parameter_id=13")(0)("value"), 0)
            ' A period id of 0 stops here. Otherwise the period id decides which accounts must be
            ' set: 1 needs the purchase and inventory accounts, 2 needs cost of sales and
            ' inventory, and any other value passes with no account check.
            If invnetory_parameteres.closing_inventory_period_id = 0 Then
                MsgBox("Please,select closing inventory period parameters !")
                Return Nothing
            Else
                Select Case invnetory_parameteres.closing_inventory_period_id
                    Case 1
                        If invnetory_parameteres.purchase_acc_id = 0 Then
                            MsgBox("Please,select purchase account for current branch from account parameters !")
                            Return Nothing
                        End If
                        If invnetory_parameteres.inventory_acc_id = 0 Then
                            MsgBox("Please,select inventory account for current branch from account parameters !")
                            Return Nothing
                        End If
                    Case 2
                        If invnetory_parameteres.cost_of_sales_acc_id = 0 Then
                            MsgBox("Please,select cost of sales account for current branch from account parameters !")
                            Return Nothing
                        End If
                        If invnetory_parameteres.inventory_acc_id = 0 Then
                            MsgBox("Please,select inventory account for current branch from account parameters !")
                            Return Nothing
                        End If
                End Select
            End If
            Return invnetory_parameteres


        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try


    End Function
    ''' <summary>
    ''' Saves the form in one transaction: the header first, then deletion of dropped lines, then
    ''' every detail row, and for status "p" the on-hand update. The save button passes "o" and the
    ''' post button passes "p". After the commit, a document saved as "o" is reloaded from the
    ''' database so that tran_ids and values match what was stored, while a posted one clears the
    ''' form.
    ''' </summary>
    Sub update_inv_stock_allocation_header(doc_status As String, allocation_id As Integer)

        ' True only when doc_id was 0 on entry, meaning a new document is created. It selects the
        ' success message, and a failed save sets doc_id back to 0 only for a new document.
        Dim the_same_doc_id As Boolean = True

        Try


            If doc_id = 0 Then
                the_same_doc_id = True
            Else
                the_same_doc_id = False
            End If

            ' The reference is taken from the text box so an existing document's reference goes
            ' in; the procedure hands it back through the InputOutput parameter.
            doc_ref = txt_doc_ref.Text
            SqlClient.SqlConnection.ClearAllPools()
            Dim cmd As SqlCommand = Connect.CreateCommand
            cmd.CommandType = CommandType.StoredProcedure

            ' The transaction is attached to the command before any execute, because SqlClient
            ' refuses a command on a connection with a pending transaction unless the command's
            ' Transaction property is that transaction.
            myTrans = Connect.BeginTransaction
            cmd.Connection = Connect
            cmd.Transaction = myTrans

            cmd.CommandText = "update_inv_stock_allocation_header"

            ' @doc_ref and @doc_id are both InputOutput: the current values go in, and the values
            ' read back after ExecuteNonQuery become doc_ref and doc_id, under which every detail
            ' row is then saved.
            cmd.Parameters.Add("@doc_ref", SqlDbType.VarChar, 50).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@doc_ref").Value = doc_ref

            cmd.Parameters.Add("@doc_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@doc_id").Value = doc_id
            cmd.Parameters.Add("@document_type_id", document_type_id)
            ' The date goes to the procedure as text formatted with date_frmt, not as a DateTime
            ' value.
            cmd.Parameters.Add("@doc_date", Format(dt_doc_date.Value, date_frmt))

            cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
            cmd.Parameters.Add("@doc_description", txt_description.Text)
            cmd.Parameters.Add("@emp_id", login_emp_id)
            cmd.Parameters.Add("@status", doc_status)
            cmd.Parameters.Add("@stock_allocation_type_id", 1)
            cmd.Parameters.Add("@allocation_id", allocation_id)

            cmd.ExecuteNonQuery()

            ' These reads come after ExecuteNonQuery because output parameter values are filled
            ' only once the command has run.
            doc_ref = IsNull(cmd.Parameters("@doc_ref").Value, 0)
            doc_id = cmd.Parameters("@doc_id").Value

            ' Stored lines removed on screen (their tran_id is no longer among the "old" rows) are
            ' deleted first.
            cmd.CommandText = "delete from inv_stock_allocation_details where doc_id=@doc_id and convert(nvarchar(20), tran_id) not in (select [Value] from dbo.Split(N',', @kept_tran_ids))"
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Clear()
            cmd.Parameters.Add("@doc_id", doc_id)
            ' The list holds the tran_ids of every row whose status is not "new", plus a trailing
            ' "0" so it is never empty, even when all rows are new. With stored rows 3 and 5 and
            ' one added row the string is "3,5,0". New rows are left out because their tran_id is
            ' only a local number.
            cmd.Parameters.Add("@kept_tran_ids", String.Join(",", dst_doc.Tables("details").Select("status<>'new'").Select(Function(r) r("tran_id").ToString()).Concat({"0"})))
            cmd.ExecuteNonQuery()
            ' Clearing the parameters for the text command also left CommandType as Text, so it is
            ' set back here for the detail procedure, which sets only CommandText.
            cmd.CommandType = CommandType.StoredProcedure
            ' Every row in details is sent, unchanged ones included; each call clears the
            ' command's parameters and refills them from its row.
            For Each record As DataRow In dst_doc.Tables("details").Rows
                myTrans.Save("update")
                update_inv_stock_allocation_details(cmd, record, doc_id, doc_ref)
            Next

            ' Only a post touches on-hand stock. It runs inside the same transaction after all
            ' lines are written, so the procedure sees them.
            If doc_status = "p" Then
                myTrans.Save("update")
                update_stock_allocation_on_hand(cmd, doc_id)
            End If


            ' Nothing is made permanent before this point. An exception in any step above skips
            ' the commit and reaches the Catch, where disposing the uncommitted transaction rolls
            ' it back.
            myTrans.Commit()

            txt_doc_ref.Text = doc_ref
            If the_same_doc_id = True Then
                MsgBox("Operation was successfully (Create New Document)")

            Else

                MsgBox("Operation was successfully (Update Current Document)")
            End If

            ' A document saved as open is reloaded by reference and id; a posted one clears the
            ' form for the next document.
            If doc_status <> "p" Then
                select_Pinv(doc_ref, doc_id)
            Else
                clear_document()
            End If


        Catch ex As Exception
            Try
2:
                If the_same_doc_id Then doc_id = 0
                doc_ref = ""
                If Not IsNothing(myTrans) Then myTrans.Dispose()
                MsgBox(ex.Message)

            Catch ex2 As SqlException
                If the_same_doc_id Then doc_id = 0
                doc_ref = ""
                MsgBox(ex.Message)
            End Try
        Finally
            ' Runs on every path. After a successful Commit, disposing leaves the stored data as
            ' it is.
            If Not IsNothing(myTrans) Then myTrans.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Runs the on-hand procedure for the document on the caller's command, so it takes part in the
    ''' save transaction. A failure is shown and rethrown, so the header routine skips its Commit.
    ''' </summary>
    Sub update_stock_allocation_on_hand(cmd As SqlCommand, doc_id As Integer)
        Try

            cmd.Parameters.Clear()
            cmd.CommandText = "update_stock_allocation_on_hand"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@doc_id", doc_id)

            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Writes one grid row through the detail procedure on the shared command, which must already
    ''' be a stored-procedure command bound to myTrans. On failure it rolls back, shows the error
    ''' and rethrows, so the caller's loop stops.
    ''' </summary>
    Sub update_inv_stock_allocation_details(cmd As SqlCommand, dr As DataRow, doc_id As Integer, doc_ref As String)
        Try

            myTrans.Save("update")

            cmd.Parameters.Clear()
            cmd.CommandText = "update_inv_stock_allocation_details"


            ' A new row's tran_id comes from get_new_tran_id and does not exist in the database,
            ' so 0 is sent in its place; loaded rows send their stored tran_id.
            If dr.Item("status") = "new" Then
                cmd.Parameters.Add("@tran_id", 0)
            Else
                cmd.Parameters.Add("@tran_id", dr.Item("tran_id"))
            End If
            cmd.Parameters.Add("@doc_id", doc_id)
            cmd.Parameters.Add("@document_type_id", document_type_id)
            cmd.Parameters.Add("@doc_ref", doc_ref)
            cmd.Parameters.Add("@item_master_id", dr.Item("item_master_id"))
            cmd.Parameters.Add("@barcode_master_id", dr.Item("barcode_master_id"))
            cmd.Parameters.Add("@barcode", dr.Item("barcode"))
            cmd.Parameters.Add("@unit_master_id", dr.Item("unit_master_id"))
            cmd.Parameters.Add("@factor", dr.Item("factor"))
            cmd.Parameters.Add("@cost", dr.Item("cost"))
            cmd.Parameters.Add("@qty", dr.Item("qty"))
            cmd.Parameters.Add("@basic_unit_master_id", dr.Item("basic_unit_master_id"))


            cmd.ExecuteNonQuery()

        Catch ex As Exception
            ' Rollback with no savepoint name ends the whole transaction, not only the last
            ' savepoint, and the rethrow then makes the header routine skip the commit.
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Writes one payment row through the caller's command inside myTrans, sending id 0 for a "new"
    ''' row. On failure it rolls back and shows the error but does not rethrow, so the caller gets
    ''' no exception.
    ''' </summary>
    Sub update_pu_payment_voucher(cmd As SqlCommand, dr As DataRow, doc_id As Integer, doc_ref As String)
        Try

            cmd.Parameters.Clear()
            cmd.CommandText = "update_pu_payment_voucher"

            If dr.Item("status") = "new" Then
                cmd.Parameters.Add("@id", 0)
            Else
                cmd.Parameters.Add("@id", dr.Item("id"))
            End If

            cmd.Parameters.Add("@payment_voucher_no", dr.Item("payment_voucher_no"))
            cmd.Parameters.Add("@doc_id", doc_id)
            cmd.Parameters.Add("@doc_ref", doc_ref)

            cmd.Parameters.Add("@acc_id", dr.Item("acc_id"))
            cmd.Parameters.Add("@currency_id", dr.Item("currency_id"))
            cmd.Parameters.Add("@rate", dr.Item("rate"))
            cmd.Parameters.Add("@cheque_ref", dr.Item("cheque_ref"))
            cmd.Parameters.Add("@cheque_date", dr.Item("cheque_date"))

            cmd.Parameters.Add("@paytype", dr.Item("paytype"))
            cmd.Parameters.Add("@amount", dr.Item("amount"))


            cmd.Parameters.Add("@emp_id", login_emp_id)

            cmd.ExecuteNonQuery()

        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub


    ''' <summary>
    ''' Resets the form to an empty new document. doc_id 0 makes the next save create a document,
    ''' and select_Pinv with an empty reference and id 0 rebuilds dst_doc and the grid from the
    ''' procedure's result sets.
    ''' </summary>
    Sub clear_document()
        doc_id = 0
        dst_doc = New DataSet
        txt_doc_ref.Text = ""
        txt_description.Text = ""
        select_Pinv("", 0)
        cmb_branch_master.SelectedValue = branch_master_id
        txt_cost_center_name.Text = ""
    End Sub
    ''' <summary>
    ''' Loads one document by doc_id and doc_ref into a new dst_doc. The result sets are renamed by
    ''' position, so the procedure must return header, details and unit in that order. With no
    ''' header row, doc_id and the header fields keep their values, and the grid still binds to
    ''' details.
    ''' </summary>
    Sub select_Pinv(doc_ref As String, doc_id As Integer)
        Try
            dst_doc = New DataSet
            Dim str As String = "load_inv_stock_allocation_header"
            Dim cmd As New SqlCommand(str, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@doc_id", doc_id)
            cmd.Parameters.Add("@doc_ref", doc_ref)
            Dim da As New SqlDataAdapter(cmd)

            da.Fill(dst_doc, "load_inv_stock_allocation_header")
            ' Fill names the first table after the given name and the later ones with a numeric
            ' suffix, so renaming by index gives the names the rest of the form uses.
            dst_doc.Tables(0).TableName = "header"
            dst_doc.Tables(1).TableName = "details"
            dst_doc.Tables(2).TableName = "unit"

            If dst_doc.Tables("header").Rows.Count > 0 Then
                Dim dr As DataRow = dst_doc.Tables("header").Rows(0)


                ' Me is needed because the parameter doc_id hides the field of the same name.
                Me.doc_id = dr.Item("doc_id")
                txt_doc_ref.Text = IsNull(dr.Item("doc_ref"), "")
                ' The date is copied only when IsDate accepts it, so a null date leaves the
                ' picker's current value.
                If IsDate(dr.Item("doc_date")) Then
                    dt_doc_date.Value = dr.Item("doc_date")
                End If

                txt_description.Text = IsNull(dr.Item("doc_description"), "")
                txt_cost_center_name.Text = IsNull(dr.Item("cost_center_name"), "")


            End If
            dg_po_details.DataSource = dst_doc
            dg_po_details.DataMember = "details"
            ' Every column starts hidden and read-only. Only factor, barcode, qty and the names
            ' for the current language are shown, and qty is the only editable column, tinted so
            ' it stands out.
            For Each col As DataGridViewColumn In dg_po_details.Columns
                col.Visible = False
                col.ReadOnly = True
            Next
            dg_po_details.Columns("factor").Visible = True
            dg_po_details.Columns("barcode").Visible = True
            dg_po_details.Columns("qty").Visible = True
            dg_po_details.Columns("qty").ReadOnly = False
            dg_po_details.Columns("qty").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)
            If Selected_Language = "arabic" Then
                dg_po_details.Columns("item_master_ar_name").Visible = True
                dg_po_details.Columns("unit_master_ar_name").Visible = True
            Else
                dg_po_details.Columns("item_master_en_name").Visible = True
                dg_po_details.Columns("unit_master_en_name").Visible = True
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' The setup is skipped in the designer because clear_document and load_branch_master both
    ''' query the database.
    ''' </summary>
    Private Sub frm_inv_stock_allocation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not DesignMode Then
            clear_document()

            load_branch_master()

        End If
    End Sub

    ''' <summary>
    ''' Returns one more than the largest tran_id among the current details rows, starting from 0.
    ''' With no rows it returns 1; with tran_ids 2, 7 and 4 it returns 8. The number only tells rows
    ''' apart on screen, because new rows are saved with tran_id 0.
    ''' </summary>
    Function get_new_tran_id() As Integer
        Dim tran_id As Integer
        For Each myrow As DataRow In dst_doc.Tables("details").Rows
            If myrow("tran_id") > tran_id Then
                tran_id = myrow("tran_id")
            End If
        Next
        Return tran_id + 1
    End Function


    ''' <summary>
    ''' Appends a row to details with the given values. Status "new" makes the save send tran_id 0
    ''' and keeps the row out of the list of stored ids to keep.
    ''' </summary>
    Sub Add_Item(item_master_en_name As String, item_master_ar_name As String, unit_master_en_name As String,
                 unit_master_ar_name As String, barcode As String, qty As Decimal, tran_id As Integer,
                 item_master_id As Integer, barcode_master_id As Integer, unit_master_id As Integer,
                 cost As Decimal, factor As Decimal, status As String, basic_unit_master_id As Integer)
        Dim dr As DataRow = dst_doc.Tables("details").Rows.Add()

        dr.Item("basic_unit_master_id") = basic_unit_master_id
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
        dr.Item("cost") = cost
        dr.Item("factor") = factor
        dr.Item("status") = status
    End Sub
    ''' <summary>
    ''' Opens the item picker. On OK with an item chosen, the new line gets the next local tran_id,
    ''' cost 0 and status "new", the unit names and id from the picker's unit combo, and the
    ''' quantity and factor parsed from its text boxes.
    ''' </summary>
    Private Sub btn_sub_add_Click(sender As Object, e As EventArgs) Handles btn_sub_add.Click
        Try

            Dim frm As New frm_select_item_modifier
            frm.load_units_master()
            If frm.ShowDialog = DialogResult.OK Then
                If Not IsNothing(frm.selected_record) Then
                    Dim my_tran_id As Integer = get_new_tran_id()


                    Add_Item(frm.selected_record.Cells("item_master_en_name").Value,
                             IsNull(frm.selected_record.Cells("item_master_ar_name").Value, ""),
                             frm.cmb_unit_master.SelectedItem.row("unit_master_en_name"),
                             frm.cmb_unit_master.SelectedItem.row("unit_master_ar_name"),
                             IsNull(frm.selected_record.Cells("barcode").Value, ""), CDec(frm.txt_qty.Text), my_tran_id,
                             IsNull(frm.selected_record.Cells("item_master_id").Value, ""),
                             IsNull(frm.selected_record.Cells("barcode_master_id").Value, 0),
                             frm.cmb_unit_master.SelectedValue, 0, CDec(frm.txt_factor.Text), "new",
                             CInt(frm.selected_record.Cells("basic_unit_id").Value))
                    ' AcceptChanges marks the row Unchanged; the save recognises new rows by their
                    ' status column, not by RowState.
                    dst_doc.AcceptChanges()

                    dg_po_details.Refresh()
                    ' Scrolls the last row's qty cell into view, then starts editing the grid's
                    ' current cell.
                    dg_po_details.FirstDisplayedCell = dg_po_details.Rows(dg_po_details.Rows.Count - 1).Cells("qty")
                    dg_po_details.BeginEdit(False)
                End If

            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub btn_sub_delete_Click(sender As Object, e As EventArgs) Handles btn_sub_delete.Click
        If Not IsNothing(dg_po_details.CurrentRow) Then
            If MsgBox("Are you sure you want to remove selected item from Current Document ?", MsgBoxStyle.YesNo) = DialogResult.Yes Then
                ' The bound row's DataRow is deleted (Mono's grid, told to remove the row, drops
                ' only its own); the current cell is let go first, so the edit Add opened is not
                ' written into the next line. AcceptChanges then drops it from "details", and the
                ' next save deletes the stored line.
                Dim removed_row = dg_po_details.CurrentRow.DataBoundItem
                dg_po_details.CurrentCell = Nothing
                removed_row.Delete()
                dst_doc.AcceptChanges()
                dg_po_details.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves with status "o" only when the document has at least one line. On Error Resume Next
    ''' means any error raised in this handler is passed over without a message.
    ''' </summary>
    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click

        On Error Resume Next


        If dst_doc.Tables("details").Rows.Count > 0 Then

            If MsgBox("Are you sure you want to save ?", MsgBoxStyle.YesNo) = DialogResult.Yes Then


                update_inv_stock_allocation_header("o", cmb_branch_master.SelectedValue)

            End If
        End If


    End Sub

    Private Sub btn_clear_record_Click(sender As Object, e As EventArgs) Handles btn_clear_record.Click
        clear_document()
    End Sub

    ''' <summary>
    ''' The find form is given the document type, and on OK the chosen row's doc_ref and doc_id are
    ''' loaded into this form.
    ''' </summary>
    Private Sub btn_find_record_Click(sender As Object, e As EventArgs) Handles btn_find_record.Click
        Dim frm As New frm_find_allocation_doc
        frm.document_type_id = document_type_id

        If frm.ShowDialog = DialogResult.OK Then
            select_Pinv(frm.selected_record.Cells("doc_ref").Value, frm.selected_record.Cells("doc_id").Value)
        End If
    End Sub
    ''' <summary>
    ''' Returns one more than the largest numeric id in the payment table and skips ids that are not
    ''' numeric. With ids 1 and 3 it returns 4, and with none it returns 1. On an error the
    ''' exception is shown and the Integer default 0 is returned.
    ''' </summary>
    Function get_new_payment_id() As Integer
        Try

            Dim my_payment_id As Integer

            For Each dr As DataRow In dst_doc.Tables("payment").Rows
                If IsNumeric(dr.Item("id")) Then
                    If dr.Item("id") >= my_payment_id Then
                        my_payment_id = dr.Item("id")
                    End If
                End If
            Next
            my_payment_id += 1
            Return my_payment_id
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function

    ''' <summary>
    ''' Posting runs the same save with status "p", which also updates on-hand stock and then clears
    ''' the form. Unlike the save button, it does not first check that the document has lines.
    ''' </summary>
    Private Sub ToolStripButton1_Click_1(sender As Object, e As EventArgs) Handles btn_post.Click
        If MsgBox("are you sure you want to post current document to account?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            update_inv_stock_allocation_header("p", cmb_branch_master.SelectedValue)
        End If
    End Sub

    ''' <summary>
    ''' Reopens the item picker filled from the current line and writes the chosen values back into
    ''' its cells. tran_id, status, cost and basic_unit_master_id stay as they were, so a stored
    ''' line keeps its tran_id and is updated under it on the next save.
    ''' </summary>
    Private Sub btn_edit_record_Click(sender As Object, e As EventArgs) Handles btn_edit_record.Click
        Try

            If IsNothing(dg_po_details.CurrentRow) Then Exit Sub
            Dim dr As DataGridViewRow = dg_po_details.CurrentRow

            Dim frm As New frm_select_item_modifier
            frm.load_units_master()
            frm.txt_find.Text = dr.Cells("item_master_en_name").Value
            frm.txt_factor.Text = dr.Cells("factor").Value
            frm.txt_qty.Text = dr.Cells("qty").Value
            frm.cmb_unit_master.SelectedValue = dr.Cells("unit_master_id").Value
            frm.txt_find.Text = dr.Cells("item_master_en_name").Value
            If frm.ShowDialog = DialogResult.OK Then
                If Not IsNothing(frm.selected_record) Then


                    dr.Cells("item_master_en_name").Value = IsNull(frm.selected_record.Cells("item_master_en_name").Value, "")
                    dr.Cells("item_master_ar_name").Value = IsNull(frm.selected_record.Cells("item_master_ar_name").Value, "")
                    dr.Cells("unit_master_en_name").Value = frm.cmb_unit_master.SelectedItem.row("unit_master_en_name")
                    dr.Cells("unit_master_ar_name").Value = frm.cmb_unit_master.SelectedItem.row("unit_master_ar_name")

                    dr.Cells("barcode").Value = IsNull(frm.selected_record.Cells("barcode").Value, "")
                    dr.Cells("qty").Value = frm.txt_qty.Text
                    dr.Cells("item_master_id").Value = IsNull(frm.selected_record.Cells("item_master_id").Value, "")

                    dr.Cells("barcode_master_id").Value = IsNull(frm.selected_record.Cells("barcode_master_id").Value, 0)

                    dr.Cells("unit_master_id").Value = frm.cmb_unit_master.SelectedValue
                    dr.Cells("factor").Value = frm.txt_factor.Text
                    ' Commits the edited cell values into the rows; the save reads the status
                    ' column, not the row state, to decide between an insert and an update.
                    dst_doc.AcceptChanges()

                    dg_po_details.Refresh()
                    dg_po_details.FirstDisplayedCell = dg_po_details.Rows(dg_po_details.Rows.Count - 1).Cells("qty")
                    dg_po_details.BeginEdit(False)
                End If

            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub btn_upload_photo_Click(sender As Object, e As EventArgs) Handles btn_upload_photo.Click

    End Sub

    Private Sub txt_cost_center_name_Click(sender As Object, e As EventArgs) Handles txt_cost_center_name.Click

    End Sub
End Class
