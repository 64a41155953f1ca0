' A form for editing one purchase document. select_LPO fills the shared dataset dst_doc from a
' single stored procedure that returns a header table, "details" and "units". It binds the details
' grid and shows the totals. Lines come in through the item finder dialog and go out through the
' delete button, and update_grid recomputes the totals after each change. Saving runs update_LPO,
' which in one transaction writes the header, deletes stored detail lines, writes every grid row
' and then reloads the document. The branch combo drives the warehouse list.
Imports System.Data.SqlClient
Public Class frm_pu_LPO
    ''' <summary>
    ''' Replaced on every select_LPO call. The grid binding, the totals, Add_Item and the save loops
    ''' all read its "details" table, so that table must exist before any of them runs.
    ''' </summary>
    Dim dst_doc As DataSet
    Dim from_doc_ref As String
    Dim from_doc_type As Integer
    ''' <summary>
    ''' Sent to update_lpo as an InputOutput parameter and overwritten with what the procedure
    ''' returns, then used to scope the detail delete.
    ''' </summary>
    Dim doc_id As Integer
    ''' <summary>
    ''' Kept at class level so update_purchase_details and delete_purchase_details can roll back the
    ''' transaction that update_LPO opened.
    ''' </summary>
    Dim myTrans As SqlClient.SqlTransaction
    ''' <summary>
    ''' Setting DataSource and ValueMember raises the combo's change events, and the handler below
    ''' loads the warehouses from the selected branch id.
    ''' </summary>
    Public Sub load_branch_master()
        Try

            Dim branch_master_sql As String = "load_sys_branch_master"
            Dim branch_master_cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(branch_master_sql, Connect)
            branch_master_cmd.CommandType = CommandType.StoredProcedure
            branch_master_cmd.Parameters.Add("@company_master_id", company_master_id)

            Dim ad As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(branch_master_cmd)
            Dim dt As New DataSet
            ad.Fill(dt, "load_sys_branch_master")

            cmb_branch_master.DataSource = dt.Tables("load_sys_branch_master")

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
    ''' The new-versus-update message is decided before the call because update_lpo writes a
    ''' reference back into txt_doc_ref. An empty box means a new document.
    ''' </summary>
    Public Sub update_LPO()
        Dim msg_lpo As Boolean = False
        If txt_doc_ref.Text = "" Then
            msg_lpo = True
        End If
        System.Data.SqlClient.SqlConnection.ClearAllPools()
        Dim cmd As SqlCommand = Connect.CreateCommand
        cmd.CommandType = CommandType.StoredProcedure


        ' Start a local transaction.

        myTrans = Connect.BeginTransaction()
        ' Assign mytrans to the SqlCommand.
        cmd.Connection = Connect
        cmd.Transaction = myTrans
        Dim enumerator As System.Collections.IEnumerator 'Represents a collection of datarows 
        Dim row As DataRow 'Represents a row of the existing collectionin DataTable
        Try
            cmd.CommandText = "update_lpo"
            ' InputOutput, so the procedure can hand back the reference it assigns. It is read
            ' back into txt_doc_ref right after execution.
            cmd.Parameters.Add("@doc_ref", SqlDbType.VarChar, 50).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@doc_ref").Value = txt_doc_ref.Text

            cmd.Parameters.Add("@doc_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@doc_id").Value = doc_id


            ' The same document type value is used for the detail rows and in the find dialog's
            ' filter.
            cmd.Parameters.Add("@document_type_id", 2)
            ' The date goes over as text formatted with date_frmt rather than as a date value.
            cmd.Parameters.Add("@doc_date", Format(dt_doc_date.Value, date_frmt))
            cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
            cmd.Parameters.Add("@from_doc_ref", from_doc_ref)
            cmd.Parameters.Add("@doc_description", txt_description.Text)
            cmd.Parameters.Add("@emp_id", login_emp_id)
            cmd.Parameters.Add("@status", "o")
            cmd.ExecuteNonQuery()


            ' Must be set before the detail loop, because update_purchase_details takes @doc_ref
            ' from this text box.
            txt_doc_ref.Text = cmd.Parameters("@doc_ref").Value
            doc_id = cmd.Parameters("@doc_id").Value

            ' Runs before the row loop. It passes the tran_ids of rows still marked "old" and
            ' reuses cmd, whose parameters each helper clears first.
            delete_purchase_details(cmd, doc_id)

            ' Every row in "details" is written. Rows removed with the delete button are already
            ' gone from the table because that handler calls AcceptChanges.
            enumerator = dst_doc.Tables("details").Rows.GetEnumerator
            While (enumerator.MoveNext = True)
                row = enumerator.Current
                update_purchase_details(cmd, row)
            End While
            ' Reached only if the header and every detail call succeeded. A helper that fails
            ' rolls back and rethrows into the Catch below.
            myTrans.Commit()
            If msg_lpo = True Then
                MsgBox("Successfully Create New LPO", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Else
                MsgBox("Successfully Update Current LPO", vbOKOnly, MessageBoxIcon.None)
            End If
            ' Reloads the saved document so the grid and header show the server's values.
            select_LPO(txt_doc_ref.Text)
        Catch e As Exception
            Try
                ' Attempt to roll back the transaction. 
                myTrans.Dispose()

                MsgBox(e.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Catch ex2 As SqlException
                ' This catch block will handle any errors that may have occurred 
                ' on the server that would cause the rollback to fail, such as 
                ' a closed connection.
                If myTrans.Connection IsNot Nothing Then
                    Console.WriteLine("An exception of type " & ex2.GetType().ToString() & " was encountered while attempting to roll back the transaction.")
                End If
            End Try

            Console.WriteLine("An exception of type " & e.GetType().ToString() & "was encountered while inserting the data.")

            Console.WriteLine("Neither record was written to database.")
        Finally
            myTrans.Dispose()

        End Try
    End Sub
    ''' <summary>
    ''' Sends one grid row to update_lpo_details on the shared command and transaction. Rows with
    ''' status "new" go out with tran_id 0 and all others with their own tran_id.
    ''' </summary>
    Public Sub update_purchase_details(ByVal cmd As SqlCommand, ByVal dr As DataRow)
        Try
            ' Clears the parameters left by the header call or by the previous row before adding
            ' this row's set.
            cmd.Parameters.Clear()
            cmd.CommandText = "update_lpo_details"
            ' Add_Item calls from the add button set status to "new", and those rows carry only a
            ' local tran_id from get_new_tran_id.
            If dr("status") = "new" Then
                cmd.Parameters.Add("@tran_id", 0)
            Else
                cmd.Parameters.Add("@tran_id", dr("tran_id"))
            End If

            cmd.Parameters.Add("@document_type_id", 2)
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
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Joins the tran_ids of rows whose status is "old" with commas. For example, rows old 3, new 9
    ''' and old 7 give "3,7". With no such row the string is never assigned and Nothing is returned.
    ''' </summary>
    Public Function get_purchase_details_tran_id_array() As String
        Dim row As DataRow 'Represents a row of the existing collectionin DataTable
        Dim tran_id_array As String
        Dim enumerator As System.Collections.IEnumerator 'Represents a collection of datarows
        enumerator = dst_doc.Tables("details").Rows.GetEnumerator
        While (enumerator.MoveNext = True)
            row = enumerator.Current
            If row("status") = "old" Then
                ' The first id starts the string and later ones are prefixed with a comma, so
                ' there is no leading or trailing comma.
                If IsNothing(tran_id_array) Then
                    tran_id_array = CStr(row("tran_id"))
                Else
                    tran_id_array = tran_id_array & "," & row("tran_id")
                End If
            End If

        End While

        Return tran_id_array

    End Function
    ''' <summary>
    ''' Runs inside update_LPO's transaction. On failure it rolls back and rethrows so update_LPO's
    ''' Catch handles the error.
    ''' </summary>
    Public Sub delete_purchase_details(ByVal cmd As SqlCommand, ByVal doc_id As Integer)
        Dim purchase_details_tran_id_array As String

        Try
            purchase_details_tran_id_array = get_purchase_details_tran_id_array() 'Get purchase Details Ref array of the document E.g. tran_id(1,4,7)
            cmd.Parameters.Clear()

            cmd.CommandText = "delete_purchase_details"
            cmd.Parameters.Add("@doc_id", doc_id)
            ' When no row is "old", 0 is sent in place of the list.
            If IsNothing(purchase_details_tran_id_array) Then
                cmd.Parameters.Add("@purchase_details_tran_id_array", 0)
            Else
                cmd.Parameters.Add("@purchase_details_tran_id_array", purchase_details_tran_id_array)

            End If
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            myTrans.Rollback()
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' The text boxes are blanked first because select_LPO("") only overwrites header fields when a
    ''' header row comes back. That reload still rebuilds dst_doc with its "details" table for the
    ''' grid.
    ''' </summary>
    Public Sub clear_document()
        dst_doc = New DataSet
        txt_doc_ref.Text = ""
        txt_description.Text = ""
        select_LPO("")
        cmb_branch_master.SelectedValue = 0

        update_grid()
    End Sub
    ''' <summary>
    ''' Fill names the first result set as given and numbers the rest after it, so the second and
    ''' third tables are renamed by position. Fewer than three result sets makes Tables(2) throw,
    ''' and the Catch shows the error.
    ''' </summary>
    Public Sub select_LPO(ByVal doc_ref As String)
        Try
            dst_doc = New DataSet

            Dim dr As DataRow
            Dim lpo_sql As String = "load_purchase_header_lpo"
            Dim lpo_cmd As SqlCommand = New SqlCommand(lpo_sql, Connect)
            lpo_cmd.CommandType = CommandType.StoredProcedure
            lpo_cmd.Parameters.Add("@doc_ref", doc_ref)
            Dim lpo_da As SqlDataAdapter = New SqlDataAdapter(lpo_cmd)

            lpo_da.Fill(dst_doc, "load_purchase_header_lpo")
            dst_doc.Tables(1).TableName = "details"
            dst_doc.Tables(2).TableName = "units"

            ' With no header row, such as after an empty reference, the text boxes, date and
            ' from_doc fields keep their earlier values.
            If dst_doc.Tables("load_purchase_header_lpo").Rows.Count > 0 Then
                dr = dst_doc.Tables("load_purchase_header_lpo").Rows.Item(0)
                txt_doc_ref.Text = IsNull(dr("doc_ref"), "")
                ' A header date that is not a date leaves the picker's current value in place.
                If IsDate(dr("doc_date")) = True Then
                    dt_doc_date.Value = dr("doc_date")
                End If
                txt_description.Text = IsNull(dr("doc_description"), "")
                from_doc_ref = IsNull(dr("from_doc_ref"), Nothing)
                from_doc_type = IsNull(dr("from_doc_type"), 0)
            End If
            dg_lpo_details.DataSource = dst_doc
            dg_lpo_details.DataMember = "details"
            ' Every column is hidden and locked first. Then only barcode, qty, buy_price and the
            ' name columns for the chosen language are shown, and only qty and buy_price are
            ' editable and tinted.
            For Each dgc As DataGridViewColumn In dg_lpo_details.Columns
                dgc.Visible = False
                dgc.ReadOnly = True

            Next

            dg_lpo_details.Columns("barcode").Visible = True

            dg_lpo_details.Columns("qty").Visible = True
            dg_lpo_details.Columns("qty").ReadOnly = False
            dg_lpo_details.Columns("qty").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)

            dg_lpo_details.Columns("buy_price").Visible = True
            dg_lpo_details.Columns("buy_price").ReadOnly = False
            dg_lpo_details.Columns("buy_price").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)

            If Selected_Language = "arabic" Then
                dg_lpo_details.Columns("item_master_ar_name").Visible = True
                dg_lpo_details.Columns("unit_master_ar_name").Visible = True
            Else
                dg_lpo_details.Columns("item_master_en_name").Visible = True
                dg_lpo_details.Columns("unit_master_en_name").Visible = True

            End If
            update_grid()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Null price or quantity counts as 0. For example, rows (price 2.5, qty 4) and (price 10, qty
    ''' 1) give a total price of 20 and a total quantity of 5.
    ''' </summary>
    Public Sub update_grid()
        Dim buy_price_footer As Decimal
        Dim qty_footer As Decimal
        Dim enumerator As System.Collections.IEnumerator 'Represents a collection of datarows 
        Dim row As DataRow 'Represents a row of the existing collectionin DataTable
        enumerator = dst_doc.Tables("details").Rows.GetEnumerator
        While enumerator.MoveNext = True
            row = enumerator.Current
            buy_price_footer = buy_price_footer + (IsNull(row("buy_price"), 0) * IsNull(row("qty"), 0))
            qty_footer = qty_footer + (IsNull(row("qty"), 0))

        End While
        txt_total_buy_price.Text = buy_price_footer
        txt_total_qty.Text = qty_footer
    End Sub

    Private Sub frm_pu_LPO_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' clear_document runs before load_branch_master, so dst_doc and its "details" table exist
        ' before the branch events load warehouses.
        If Not Me.DesignMode Then

            clear_document()
            load_branch_master()


        End If

    End Sub
    ''' <summary>
    ''' Returns the largest tran_id in the grid plus one, and 1 for an empty table because the
    ''' maximum starts at 0. For ids 3, 8 and 5 it returns 9. The value is local, since new rows are
    ''' saved with tran_id 0.
    ''' </summary>
    Public Function get_new_tran_id() As Integer
        Dim max_tran_id As Integer
        Dim row As DataRow 'Represents a row of the existing collectionin DataTable
        Dim enumerator As System.Collections.IEnumerator 'Represents a collection of datarows
        enumerator = dst_doc.Tables("details").Rows.GetEnumerator
        While (enumerator.MoveNext = True)
            row = enumerator.Current
            If row("tran_id") > max_tran_id Then
                max_tran_id = row("tran_id")
            End If


        End While

        Return max_tran_id + 1

    End Function
    ''' <summary>
    ''' Parameters are untyped, so each value goes into the column as given. Rows.Add() appends an
    ''' empty row first, and the bound grid shows it.
    ''' </summary>
    Public Sub Add_Item(ByVal item_master_en_name, ByVal item_master_ar_name, ByVal unit_master_en_name, ByVal unit_master_ar_name, ByVal barcode, ByVal qty, ByVal tran_id, ByVal item_master_id, ByVal barcode_master_id, ByVal unit_master_id, ByVal buy_price, ByVal factor, ByVal from_tran_id, ByVal status)
        Dim row As DataRow
        row = dst_doc.Tables("details").Rows.Add()
        row.Item("item_master_en_name") = item_master_en_name
        row.Item("item_master_ar_name") = item_master_ar_name
        row.Item("unit_master_en_name") = unit_master_en_name
        row.Item("unit_master_ar_name") = unit_master_ar_name
        row.Item("barcode") = barcode
        row.Item("qty") = qty
        row.Item("tran_id") = tran_id
        row.Item("item_master_id") = item_master_id
        row.Item("barcode_master_id") = barcode_master_id
        row.Item("unit_master_id") = unit_master_id
        row.Item("buy_price") = buy_price
        row.Item("factor") = factor
        row.Item("status") = status
        row.Item("from_tran_id") = from_tran_id


    End Sub

    Private Sub cmb_branch_master_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_branch_master.SelectedValueChanged, cmb_branch_master.ValueMemberChanged
        ' While DataSource and ValueMember are being assigned, SelectedValue can briefly be a
        ' DataRowView rather than the id, so the warehouse load waits for a numeric value.
        ' Setting ValueMember raises SelectedValueChanged on .NET but only ValueMemberChanged on
        ' Mono, hence both.
        If IsNumeric(cmb_branch_master.SelectedValue) Then
            load_warehouse()
        End If
    End Sub
    ''' <summary>
    ''' on_hand and avg_cost come back as constant 0.000 columns alongside the inventory_master
    ''' fields. The query is limited to the selected branch and the current company.
    ''' </summary>
    Public Sub load_warehouse()
        Try

            Dim inventory_master_sql As String = "select *,0.000 as on_hand ,0.000 as avg_cost from inventory_master where branch_master_id=@branch_master_id and company_master_id=@company_master_id"
            Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(inventory_master_sql, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)

            Dim ad As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmd)
            Dim dt As New DataSet
            ad.Fill(dt, "inventory_master")

            cmb_warehouse.DataSource = dt.Tables("inventory_master")
            cmb_warehouse.DisplayMember = "inventory_master_name"
            cmb_warehouse.ValueMember = "inventory_master_id"


        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try


    End Sub

    ''' <summary>
    ''' The finder is given the current warehouse and branch. The new line defaults to qty 1,
    ''' buy_price 0, from_tran_id 0 and status "new". Where the picked record has no unit, its basic
    ''' unit fields are used instead.
    ''' </summary>
    Private Sub btn_sub_add_Click(sender As Object, e As EventArgs) Handles btn_sub_add.Click
        Dim find_item_master = New fnd_item_master()
        find_item_master.inventory_master_id = cmb_warehouse.SelectedValue
        find_item_master.branch_master_id = cmb_branch_master.SelectedValue
        If find_item_master.ShowDialog = DialogResult.OK Then
            If Not IsNothing(find_item_master.selected_record) Then
                Dim new_tran_id As Integer
                new_tran_id = get_new_tran_id()

                Add_Item(find_item_master.selected_record.Cells("item_master_en_name").Value, find_item_master.selected_record.Cells("item_master_ar_name").Value, IsNull(find_item_master.selected_record.Cells("unit_master_en_name").Value, find_item_master.selected_record.Cells("basic_unit_en_name").Value), IsNull(find_item_master.selected_record.Cells("unit_master_ar_name").Value, find_item_master.selected_record.Cells("basic_unit_ar_name").Value), IsNull(find_item_master.selected_record.Cells("barcode").Value, ""), 1, new_tran_id, find_item_master.selected_record.Cells("item_master_id").Value, IsNull(find_item_master.selected_record.Cells("barcode_master_id").Value, 0), IsNull(find_item_master.selected_record.Cells("unit_master_id").Value, find_item_master.selected_record.Cells("basic_unit_id").Value), 0, find_item_master.selected_record.Cells("factor").Value, 0, "new")

                ' Marks the row unchanged. The save code decides insert versus update by the
                ' status column, not by row state.
                dst_doc.AcceptChanges()
                dg_lpo_details.Refresh()
                ' Scrolls to the new last row's qty cell and opens an edit so the quantity can be
                ' typed straight away.
                dg_lpo_details.FirstDisplayedCell = dg_lpo_details.Rows(dg_lpo_details.Rows.Count - 1).Cells("qty")
                dg_lpo_details.BeginEdit(False)
                update_grid()
            End If
        End If


    End Sub

    Private Sub btn_sub_delete_Click(sender As Object, e As EventArgs) Handles btn_sub_delete.Click
        If Not IsNothing(dg_lpo_details.CurrentRow) Then
            If MsgBox("Are you sure you want to remove selected item from LPO ?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = DialogResult.Yes Then
                ' The bound row's DataRow is deleted (Mono's grid, told to remove the row, drops
                ' only its own); the current cell is let go first, so the edit Add opened is not
                ' written into the next line. AcceptChanges drops it from the table, so update_grid
                ' and the save loops never read a deleted row, which would throw.
                Dim removed_row = dg_lpo_details.CurrentRow.DataBoundItem
                dg_lpo_details.CurrentCell = Nothing
                removed_row.Delete()
                dst_doc.AcceptChanges()
                dg_lpo_details.Refresh()
                update_grid()
            End If
        End If

    End Sub

    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click
        ' Nothing is written unless the user confirms.
        If MsgBox("Are you sure you want to save ?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = DialogResult.Yes Then
            update_LPO()
        End If
    End Sub

    Private Sub btn_clear_record_Click(sender As Object, e As EventArgs) Handles btn_clear_record.Click
        clear_document()
    End Sub

    Private Sub dg_lpo_details_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dg_lpo_details.CellEndEdit
        ' Keeps the footer totals in step with edited qty or buy_price cells.
        update_grid()
    End Sub

    Private Sub btn_find_record_Click(sender As Object, e As EventArgs) Handles btn_find_record.Click
        Dim find_LPO As New frm_find_purchase_doc
        ' Limits the search to the same document type value the save uses, then loads the chosen
        ' reference.
        find_LPO.document_type_id = 2
        If find_LPO.ShowDialog = DialogResult.OK Then
            select_LPO(find_LPO.selected_record.Cells("doc_ref").Value)
        End If
    End Sub

    Private Sub cmb_branch_master_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_branch_master.SelectedIndexChanged

    End Sub
End Class
