' Edits and saves a closing-store document (document type 9). The document has a header (branch,
' warehouse, date, description) and item lines, and each line can carry specifications and photos.
' Everything lives in dst_doc: load_closing_store_header fills it from the database, the add and
' remove buttons change it only in memory, and tran_id links each line to its specification and
' photo rows. update_cstore writes the whole document in one transaction in this order: header,
' lines, specifications, item cost and stock, then photos. Between those steps it moves child rows
' onto the tran_ids the database returns. state stays "o" until posting sets "p", and a posted
' document is cleared instead of reloaded.
Imports System.Data.SqlClient
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine

Public Class frm_closing_stock
    ''' <summary>
    ''' Holds the open document. The header is table 0, and the other tables are named "details",
    ''' "units", "itemspecific" and "itemphoto". Every load replaces it with a new DataSet.
    ''' </summary>
    Dim dst_doc As DataSet
    Dim from_doc_ref As String
    Dim from_doc_type As Integer
    Dim document_type_id = 9
    ''' <summary>
    ''' Kept at class level so the helper methods that share the save command can call Rollback on
    ''' the same transaction that update_cstore began.
    ''' </summary>
    Dim myTrans As SqlTransaction
    Dim state As String = "o"

    Private Sub cmb_branch_master_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_branch_master.SelectedValueChanged
        ' The guard skips any SelectedValue that is not numeric, such as the row object the combo
        ' reports while its list is being bound. This way the warehouse list is only queried for a
        ' real branch id.
        If IsNumeric(cmb_branch_master.SelectedValue) Then
            load_warehouse()
        End If
    End Sub
    ''' <summary>
    ''' Rebinds cmb_warehouse to the warehouses of the chosen branch within the current company,
    ''' which replaces any earlier list and selection.
    ''' </summary>
    Sub load_warehouse()
        Try
            ' on_hand and avg_cost are added as constant zero columns, so the table carries those
            ' names even though this form reads neither.
            Dim str As String = "select *,0.000 as on_hand,0.000 as avg_cost  from inventory_master where branch_master_id=@branch_master_id and company_master_id=@company_master_id"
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
    ''' <summary>
    ''' Binds cmb_branch_master to the company's branches. Selecting one fires the handler above,
    ''' which loads that branch's warehouses.
    ''' </summary>
    Sub load_branch_master()
        Try
            Dim str As String = "load_sys_branch_master"
            Dim cmd As New SqlCommand(str, Connect)
            cmd.CommandType = CommandType.StoredProcedure


            cmd.Parameters.Add("@company_master_id", company_master_id)
            Dim da As New SqlDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds, "load_sys_branch_master")
            cmb_branch_master.DataSource = ds.Tables("load_sys_branch_master")
            ' The same branch id is shown under its Arabic or English name depending on the
            ' session language.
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
    ''' While any line exists, branch and warehouse are locked, because Add_Item copies the current
    ''' branch and warehouse into each line. Changing them afterwards would leave lines pointing at
    ''' another store. Once the last line is removed, they unlock.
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
    ''' Saves the whole document. A blank document reference means a new document, and that only
    ''' changes which success message is shown.
    ''' </summary>
    Sub update_cstore()
        Dim new_document As Boolean = True
        If txt_doc_ref.Text = "" Then
            new_document = True
        Else
            new_document = False
        End If
        SqlConnection.ClearAllPools()
        Dim cmd As SqlCommand = Connect.CreateCommand
        cmd.CommandType = CommandType.StoredProcedure
        ' Every write below goes through this one command and transaction. The helper methods
        ' clear and reuse cmd instead of building their own.
        myTrans = Connect.BeginTransaction

        cmd.Connection = Connect
        cmd.Transaction = myTrans

        Try
            Dim doc_id = 0
            Dim doc_ref As String = Nothing
            doc_ref = txt_doc_ref.Text

            ' With no header row (a fresh document), a header row is made from the combos, and
            ' doc_id 0 with the typed reference goes to update_grn. Otherwise, the loaded header's
            ' doc_id and doc_ref are used, with null turned into 0 and "".
            If dst_doc.Tables(0).Rows.Count = 0 Then
                Dim dr As DataRow = dst_doc.Tables(0).Rows.Add()
                dr("branch_master_id") = cmb_branch_master.SelectedValue
                dr("inventory_master_id") = cmb_warehouse.SelectedValue
                dst_doc.AcceptChanges()
            Else
                doc_id = IsNull(dst_doc.Tables(0).Rows(0)("doc_id"), 0)
                doc_ref = IsNull(dst_doc.Tables(0).Rows(0)("doc_ref"), "")
            End If
            cmd.CommandText = "update_grn"
            ' @doc_ref and @doc_id are InputOutput. After update_grn runs they hold the document's
            ' stored reference and id, which every later call uses.
            cmd.Parameters.Add("@doc_ref", SqlDbType.VarChar, 50).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@doc_ref").Value = doc_ref
            cmd.Parameters.Add("@document_type_id", 9)

            cmd.Parameters.Add("@doc_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@doc_id").Value = doc_id
            cmd.Parameters.Add("@doc_date", Format(dt_doc_date.Value, date_frmt))
            cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
            cmd.Parameters.Add("@from_doc_ref", from_doc_ref)

            cmd.Parameters.Add("@doc_description", txt_description.Text)
            cmd.Parameters.Add("@emp_id", login_emp_id)
            cmd.Parameters.Add("@status", state)

            ' No supplier takes part in this document type, so 0 is sent.
            cmd.Parameters.Add("@supplier_id", 0)
            cmd.Parameters.Add("@inventory_master_id", cmb_warehouse.SelectedValue)

            ' The header must exist before the lines, since each line call passes the doc_id and
            ' doc_ref read back here.
            cmd.ExecuteNonQuery()
            doc_ref = cmd.Parameters("@doc_ref").Value
            doc_id = cmd.Parameters("@doc_id").Value
            ' Runs before the lines are written. It uses the list of "old" tran_ids, and stored
            ' lines missing from that list are the ones that were removed on the form.
            delete_purchase_details(cmd, doc_ref)
            ' Details must be written before specifications and photos. update_purchase_details
            ' moves their tran_id from the local number to the negative of the one returned by the
            ' database, so a later line whose local number is that id does not take them; the
            ' negatives are turned back once every line is written.
            For Each dr As DataRow In dst_doc.Tables("details").Rows
                update_purchase_details(cmd, dr, doc_id, doc_ref)
            Next
            For Each dr As DataRow In dst_doc.Tables("itemspecific").Select("tran_id<0").Concat(dst_doc.Tables("itemphoto").Select("tran_id<0"))
                dr("tran_id") = -dr("tran_id")
            Next


            ' Specifications are fully replaced: every stored one for the document goes, then each
            ' row in memory is written again under its now-positive database tran_id.
            delete_purchase_item_specifications(cmd, doc_id, doc_ref)
            For Each dr As DataRow In dst_doc.Tables("itemspecific").Rows
                update_purchase_item_specifications(cmd, dr, doc_id, doc_ref)
            Next

            ' For each line, the item's cost and then its current stock are updated for that
            ' line's item, warehouse, branch and the document date, in the same transaction. An
            ' item on two lines is processed twice.
            For Each dr As DataRow In dst_doc.Tables("details").Rows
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
            ' Photos are replaced the same way as specifications: delete all of the document's
            ' photos, then write each row in memory under its database tran_id.
            delete_purchase_item_photo(cmd, doc_id, doc_ref)
            For Each dr As DataRow In dst_doc.Tables("itemphoto").Rows
                update_purchase_item_photo(cmd, dr("tran_id"), dr, doc_id, doc_ref)
            Next



            ' Only reached when no step threw. Helper errors are caught inside the helpers, so
            ' this point is reached even after one of them failed.
            myTrans.Commit()
            If new_document = True Then
                MsgBox("Successfully Create New Close Store Document", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Else
                MsgBox("Successfully Update Current Close Store Document", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            End If
            ' An open document is reloaded from the database under the returned reference. That
            ' replaces local tran_ids and statuses with stored ones. A posted save skips this
            ' because btn_post clears the form next.
            If state = "o" Then
                load_closing_store_header(doc_ref)
            End If
        Catch ex As Exception
            ' Disposing an uncommitted SqlTransaction rolls it back, so none of this document's
            ' writes stay. If that throws a SqlException, it is only written to the console.
            Try

                myTrans.Dispose()
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Catch exx As SqlException

                If myTrans.Connection IsNot Nothing Then
                    Console.WriteLine("An exception of type " + exx.GetType().ToString() +
                        " was encountered while attempting to roll back the transaction.")
                End If
            End Try

            Console.WriteLine("An exception of type " + ex.GetType().ToString() + "was encountered while inserting the data.")
            Console.WriteLine("Neither record was written to database.")

        Finally
            myTrans.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Writes one line through the shared command, using the transaction's StoredProcedure command
    ''' type. A "new" line has its tran_id issued by the database, and an existing line is updated
    ''' under its own.
    ''' </summary>
    Sub update_purchase_details(ByVal cmd As SqlCommand, ByVal dr As DataRow, ByVal doc_id As Integer, ByVal doc_ref As String)

        Try

            cmd.Parameters.Clear()
            cmd.CommandText = "update_grn_details"
            ' This is the line's local number. Child rows still carry it, and they are found by it
            ' after the call.
            Dim tran_id_bckup As Integer = dr("tran_id")

            ' For a "new" line, @tran_id goes in as 0 and comes back as the id the database
            ' assigned. An old line sends its tran_id as plain input, so reading it back yields
            ' the same number.
            If dr("status") = "new" Then
                cmd.Parameters.Add("@tran_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
                cmd.Parameters("@tran_id").Value = 0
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
            cmd.Parameters.Add("@net_price", dr("net_price"))

            cmd.Parameters.Add("@buy_price", dr("buy_price"))
            cmd.Parameters.Add("@qty", dr("qty"))
            cmd.Parameters.Add("@branch_master_id", dr("branch_master_id"))
            cmd.Parameters.Add("@inventory_master_id", dr("inventory_master_id"))


            cmd.ExecuteNonQuery()
            Dim tran_id As Integer = cmd.Parameters("@tran_id").Value

            ' For example, local tran_id 3 saved as 1057 moves every specification and photo row
            ' with tran_id 3 to -1057. Select returns an empty array when nothing matches.
            Dim results() As DataRow = dst_doc.Tables("itemspecific").Select("tran_id=" & tran_id_bckup)
            If Not IsNothing(results) Then
                For Each dr_itemsp As DataRow In results
                    dr_itemsp("tran_id") = -tran_id
                Next
            End If

            Dim results_photo() As DataRow = dst_doc.Tables("itemphoto").Select("tran_id=" & tran_id_bckup)
            If Not IsNothing(results_photo) Then
                For Each dr_itemph As DataRow In results_photo
                    dr_itemph("tran_id") = -tran_id
                Next
            End If


        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Writes one specification row. A "new" row sends id 0, and any other row sends its stored
    ''' item_specifications_id. tran_id has already been turned back to the line's positive database
    ''' id.
    ''' </summary>
    Sub update_purchase_item_specifications(ByVal cmd As SqlCommand, ByVal dr As DataRow,
                                            ByVal doc_id As Integer, ByVal doc_ref As String)

        Try

            cmd.Parameters.Clear()
            cmd.CommandText = "update_purchase_item_specifications"
            cmd.CommandType = CommandType.StoredProcedure

            If dr("status") = "new" Then
                cmd.Parameters.Add("@item_specifications_id", 0)
            Else
                cmd.Parameters.Add("@item_specifications_id", dr("item_specifications_id"))
            End If

            cmd.Parameters.Add("@doc_id", doc_id)
            cmd.Parameters.Add("@tran_id", dr("tran_id"))
            cmd.Parameters.Add("@doc_ref", doc_ref)
            cmd.Parameters.Add("@specifications_id", dr("specifications_id"))
            cmd.Parameters.Add("@value", dr("value"))

            cmd.ExecuteNonQuery()


        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Writes one photo row under the given tran_id. photo_id is sent as it stands in memory, which
    ''' for an added photo is the number from get_new_photo_id.
    ''' </summary>
    Sub update_purchase_item_photo(ByVal cmd As SqlCommand, ByVal tran_id As Integer, ByVal dr As DataRow,
                                   ByVal doc_id As Integer, ByVal doc_ref As String)

        Try

            cmd.Parameters.Clear()
            cmd.CommandText = "update_purchase_item_photo"
            cmd.CommandType = CommandType.StoredProcedure

            cmd.Parameters.Add("@photo_id", dr("photo_id"))
            cmd.Parameters.Add("@photo", dr("photo"))
            cmd.Parameters.Add("@descr", dr("descr"))

            cmd.Parameters.Add("@tran_id", tran_id)
            cmd.Parameters.Add("@doc_ref", doc_ref)
            cmd.Parameters.Add("@doc_id", doc_id)
            cmd.Parameters.Add("@document_type_id", document_type_id)

            cmd.ExecuteNonQuery()


        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    Function get_purchase_details_tran_id_array() As String
        Dim rslt As String
        For Each dr As DataRow In dst_doc.Tables("details").Rows
            If dr("status") = "old" Then
                If IsNothing(rslt) Then
                    rslt = dr("tran_id")
                Else
                    rslt = rslt & "," & dr("tran_id")
                End If
            End If
        Next
        Return rslt
    End Function
    ''' <summary>
    ''' Deletes the document's stored lines that are not in the old list. The command type is
    ''' whatever the shared command already has, StoredProcedure from update_cstore.
    ''' </summary>
    Sub delete_purchase_details(ByVal cmd As SqlCommand, ByVal docref As String)
        Try
            Dim tran_id_array As String = get_purchase_details_tran_id_array()
            cmd.Parameters.Clear()
            cmd.CommandText = "delete_purchase_details"
            cmd.Parameters.Add("@doc_ref", docref)


            ' With no old line the procedure is never run, so nothing stored is deleted in that
            ' case.
            If IsNothing(tran_id_array) Then
                Exit Sub
            End If
            cmd.Parameters.Add("@purchase_details_tran_id_array", tran_id_array)

            cmd.ExecuteNonQuery()

        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes every stored specification of the document, which the rewrite in update_cstore
    ''' relies on.
    ''' </summary>
    Sub delete_purchase_item_specifications(ByVal cmd As SqlCommand, ByVal doc_id As Integer, ByVal doc_ref As String)
        Try

            cmd.Parameters.Clear()
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "delete_purchase_item_specifications"
            cmd.Parameters.Add("@doc_id", doc_id)
            cmd.Parameters.Add("@doc_ref", doc_ref)
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Sub
    ''' <summary>
    ''' Deletes every stored photo of the document, using the command type already set on the shared
    ''' command.
    ''' </summary>
    Sub delete_purchase_item_photo(ByVal cmd As SqlCommand, ByVal doc_id As Integer, ByVal doc_ref As String)
        Try
            cmd.Parameters.Clear()
            cmd.CommandText = "delete_purchase_item_photo"
            cmd.Parameters.Add("@doc_id", doc_id)
            cmd.Parameters.Add("@doc_ref", doc_ref)

            cmd.ExecuteNonQuery()

        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Sub
    ''' <summary>
    ''' Resets the form to an empty open document. The header load with reference 0 gives dst_doc
    ''' its tables and binds the grids before any line is added.
    ''' </summary>
    Sub clear_document()
        state = "o"
        dst_doc = New DataSet

        txt_doc_ref.Text = ""

        txt_description.Text = ""
        ' This replaces the DataSet made above. A header row found for this reference would fill
        ' the controls, and then the branch is set back to 0.
        load_closing_store_header(0)
        cmb_branch_master.SelectedValue = 0
        update_grid()

    End Sub
    ''' <summary>
    ''' Loads a document by reference into a new dst_doc and rebinds both grids. The procedure's
    ''' result sets must come in the order header, lines, units, specifications, photos, because the
    ''' tables are renamed by position.
    ''' </summary>
    Sub load_closing_store_header(ByVal doc_ref As String)
        Try
            dst_doc = New DataSet
            Dim str As String = "load_closing_store_header"
            Dim cmd As New SqlCommand(str, Connect)
            cmd.CommandType = CommandType.StoredProcedure


            cmd.Parameters.Add("@doc_ref", doc_ref)

            Dim da As New SqlDataAdapter(cmd)

            da.Fill(dst_doc, "load_closing_store_header")
            dst_doc.Tables(1).TableName = "details"
            dst_doc.Tables(2).TableName = "units"
            dst_doc.Tables(3).TableName = "itemspecific"
            dst_doc.Tables(4).TableName = "itemphoto"
            ' With no header row, the controls keep their current values and only the grids are
            ' rebound.
            If dst_doc.Tables("load_closing_store_header").Rows.Count > 0 Then
                With dst_doc.Tables("load_closing_store_header").Rows(0)
                    txt_doc_ref.Text = IsNull(.Item("doc_ref"), "")
                    If IsDate(.Item("doc_date")) Then
                        dt_doc_date.Value = .Item("doc_date")
                    End If
                    ' The loaded status replaces state, so a posted document keeps "p" if saved
                    ' again.
                    state = .Item("status")
                    txt_description.Text = IsNull(.Item("doc_description"), "")
                    from_doc_ref = IsNull(.Item("from_doc_ref"), Nothing)
                    from_doc_type = IsNull(.Item("from_doc_type"), 0)
                    ' The branch must be set before the warehouse, because changing the branch
                    ' reloads the warehouse list. Setting the warehouse first would be lost.
                    cmb_branch_master.SelectedValue = .Item("branch_master_id")
                    cmb_warehouse.SelectedValue = .Item("inventory_master_id")

                End With
            End If


            dg_grn_details.DataSource = dst_doc
            dg_grn_details.DataMember = "details"

            ' Every generated column is hidden, then only barcode, quantity, factor and the item
            ' and unit names in the session language are shown. Quantity and factor are the two
            ' editable, tinted columns.
            For Each column As DataGridViewColumn In dg_grn_details.Columns
                column.Visible = False
            Next
            dg_grn_details.Columns("barcode").Visible = True
            dg_grn_details.Columns("qty").Visible = True
            dg_grn_details.Columns("qty").ReadOnly = False
            dg_grn_details.Columns("qty").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)
            dg_grn_details.Columns("factor").Visible = True
            dg_grn_details.Columns("factor").ReadOnly = False
            dg_grn_details.Columns("factor").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)
            dg_grn_details.Columns("factor").InheritedStyle.Format = Format(0, currency_format)


            If Selected_Language = "arabic" Then
                dg_grn_details.Columns("item_master_ar_name").Visible = True
                dg_grn_details.Columns("unit_master_ar_name").Visible = True
            Else
                dg_grn_details.Columns("item_master_en_name").Visible = True
                dg_grn_details.Columns("unit_master_en_name").Visible = True
            End If


            ' Shows all specifications at first. Selecting a line narrows this grid through
            ' load_tran_specific.
            dg_specific.DataSource = dst_doc
            dg_specific.DataMember = "itemspecific"

            For Each column As DataGridViewColumn In dg_specific.Columns
                column.Visible = False
            Next

            dg_specific.Columns("specifications_en_name").Visible = True
            dg_specific.Columns("value").Visible = True


            update_grid()
            update_header()

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Shows the sum of all line quantities, counting null as 0; for example, lines of 2.5 and 4
    ''' show 6.5.
    ''' </summary>
    Sub update_grid()
        Try
            Dim total_qty As Decimal
            For Each dr As DataRow In dst_doc.Tables("details").Rows
                total_qty += IsNull(dr("qty"), 0)
            Next
            txt_total_qty.Text = total_qty

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    ''' <summary>
    ''' Outside the designer, branches are loaded and the form is cleared, and then the login's
    ''' branch is selected, which also loads its warehouses.
    ''' </summary>
    Private Sub frm_closing_stock_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not Me.DesignMode Then
            load_branch_master()
            clear_document()

            cmb_branch_master.SelectedValue = branch_master_id
        End If
    End Sub
    Function get_new_tran_id() As Integer
        Dim new_tran_id As Integer
        For Each dr As DataRow In dst_doc.Tables("details").Rows
            If dr("tran_id") > new_tran_id Then
                new_tran_id = dr("tran_id")
            End If
        Next
        Return new_tran_id + 1
    End Function
    ''' <summary>
    ''' Appends one line to the details table. The line takes the branch and warehouse from the
    ''' combos at that moment.
    ''' </summary>
    Sub Add_Item(ByVal item_master_en_name As String, ByVal item_master_ar_name As String,
                   ByVal unit_master_en_name As String, ByVal unit_master_ar_name As String,
                   ByVal barcode As String,
                   ByVal qty As Decimal, ByVal tran_id As Integer, ByVal item_master_id As Integer, ByVal barcode_master_id As Integer, ByVal unit_master_id As Integer,
                   ByVal net_price As Decimal, ByVal factor As Decimal, ByVal from_tran_id As Integer, ByVal status As String,
                   ByVal cost As Decimal)
        Dim dr As DataRow = dst_doc.Tables("details").Rows.Add()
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
        ' The net_price column is filled from cost. The add button passes 0 as net_price and the
        ' item's average cost as cost.
        dr("net_price") = cost
        dr("factor") = factor
        dr("status") = status
        dr("from_tran_id") = from_tran_id
        dr("branch_master_id") = cmb_branch_master.SelectedValue
        dr("inventory_master_id") = cmb_warehouse.SelectedValue

        ' AcceptChanges marks the row as unchanged. Saving goes by the status column ("new" or
        ' "old"), not by row state.
        dst_doc.AcceptChanges()



    End Sub

    ''' <summary>
    ''' Adds a line from the item dialog for the chosen branch and warehouse, then opens the new
    ''' line's quantity cell for editing.
    ''' </summary>
    Private Sub btn_sub_add_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_sub_add.Click
        If IsNothing(cmb_warehouse.SelectedValue) Then
            MsgBox("Please,select warehouse !!!", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Exit Sub
        End If
        Dim specific_item As New frm_select_item_modifier
        specific_item.branch_master_id = cmb_branch_master.SelectedValue
        specific_item.inventory_master_id = cmb_warehouse.SelectedValue
        If specific_item.ShowDialog() = DialogResult.OK Then
            If Not IsNothing(specific_item.selected_record) Then
                Dim tran_id As Integer = get_new_tran_id()
                ' A missing average cost counts as 0, and that cost is stored as the line's
                ' net_price.
                Dim cost As Decimal = IsNull(specific_item.selected_record.Cells("avg_cost").Value, 0)
                Add_Item(specific_item.selected_record.Cells("item_master_en_name").Value, IsNull(specific_item.selected_record.Cells("item_master_ar_name").Value, ""), specific_item.cmb_unit_master.SelectedItem.row("unit_master_en_name"), specific_item.cmb_unit_master.SelectedItem.row("unit_master_ar_name"), IsNull(specific_item.selected_record.Cells("barcode").Value, ""), specific_item.txt_qty.Text,
                         tran_id, IsNull(specific_item.selected_record.Cells("item_master_id").Value, ""), IsNull(specific_item.selected_record.Cells("barcode_master_id").Value, 0), specific_item.cmb_unit_master.SelectedValue, 0, specific_item.txt_factor.Text, 0, "new", cost)
                dst_doc.AcceptChanges()
                dg_grn_details.Refresh()
                ' Scrolls to the just-added last row and starts editing its quantity, so the user
                ' can type the count at once.
                dg_grn_details.FirstDisplayedCell = dg_grn_details.Rows(dg_grn_details.Rows.Count - 1).Cells("qty")
                dg_grn_details.BeginEdit(False)
                update_grid()
                update_header()
            End If
        End If
    End Sub

    Private Sub btn_sub_delete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_sub_delete.Click
        If Not IsNothing(dg_grn_details.CurrentRow) Then
            If MsgBox("Are you sure you want to remove selected item from Current GRN ?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = DialogResult.Yes Then
                ' The line's DataRow is deleted (Mono's grid, told to remove the row, drops only its
                ' own), the current cell let go first (Add leaves an edit open on the line). On the
                ' next save its tran_id is missing from the "old" list, so the stored row is deleted.
                ' Its specification and photo rows go with it: Save would write them again under its
                ' tran_id, and the next new line, given that number again, would take them.
                Dim line = dg_grn_details.CurrentRow.DataBoundItem
                dg_grn_details.CurrentCell = Nothing
                For Each dr As DataRow In dst_doc.Tables("itemspecific").Select("tran_id=" & line("tran_id")).Concat(dst_doc.Tables("itemphoto").Select("tran_id=" & line("tran_id")))
                    dr.Delete()
                Next
                line.Delete()
                ' Accepting changes removes the deleted rows from their tables, so the grid,
                ' totals and later saves no longer see them.
                dst_doc.AcceptChanges()
                dg_grn_details.Refresh()
                update_grid()
                update_header()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves only after a Yes. btn_post also routes through here, so posting shows this prompt too.
    ''' </summary>
    Private Sub btn_update_record_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_update_record.Click
        If MsgBox("Are you sure you want to save ?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = DialogResult.Yes Then
            update_cstore()
        End If
    End Sub

    Private Sub btn_clear_record_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_clear_record.Click
        clear_document()
    End Sub

    ''' <summary>
    ''' Recomputes the quantity total after any cell edit, such as a changed qty.
    ''' </summary>
    Private Sub dg_lpo_details_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dg_grn_details.CellEndEdit
        update_grid()
    End Sub

    ''' <summary>
    ''' The find dialog is limited to document type 9, and the chosen reference is loaded into the
    ''' form.
    ''' </summary>
    Private Sub btn_find_record_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_find_record.Click
        Dim find_doc As New frm_find_purchase_doc
        find_doc.document_type_id = 9
        If find_doc.ShowDialog() = DialogResult.OK Then
            load_closing_store_header(find_doc.selected_record.Cells("doc_ref").Value)
        End If
    End Sub

    ''' <summary>
    ''' Returns the highest item_master_specifications_id among the specification rows plus one, or
    ''' 1 when there are none.
    ''' </summary>
    Function get_new_specific_id() As Integer
        Dim new_specifications_id As Integer
        For Each dr As DataRow In dst_doc.Tables("itemspecific").Rows
            If dr("item_master_specifications_id") > new_specifications_id Then
                new_specifications_id = dr("item_master_specifications_id")
            End If
        Next
        Return new_specifications_id + 1
    End Function
    ''' <summary>
    ''' Adds a specification row marked "new" under the line's current tran_id, so
    ''' update_purchase_details can move it to the database id on save.
    ''' </summary>
    Sub Add_specific(ByVal specifications_en_name As String, ByVal value As String, ByVal tran_id As Integer, ByVal specifications_id As Integer)
        Dim dr As DataRow = dst_doc.Tables("itemspecific").Rows.Add()
        dr("specifications_en_name") = specifications_en_name
        dr("value") = value
        dr("tran_id") = tran_id
        dr("specifications_id") = specifications_id


        dr("status") = "new"
    End Sub

    ''' <summary>
    ''' Adds the specifications ticked in the dialog to the current line. A specifications_id the
    ''' line already has is skipped, so repeats do not create duplicate rows.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button5.Click
        If Not IsNothing(dg_grn_details.CurrentRow) Then
            If Not IsNothing(dst_doc) Then
                Dim main_dr As DataGridViewRow = dg_grn_details.CurrentRow
                Dim dlg As New frm_select_specification
                If dlg.ShowDialog = DialogResult.OK Then
                    Dim item_hash As Hashtable = get_tree_selected_items(dlg.TreeView1)
                    For Each item_node As TreeNode In item_hash.Values
                        ' The node's Name holds the specifications_id and is placed straight into
                        ' the filter, so it must be numeric.
                        If dst_doc.Tables("itemspecific").Select("specifications_id=" & item_node.Name & " and tran_id=" & main_dr.Cells("tran_id").Value).Length = 0 Then
                            Add_specific(item_node.Text, "", main_dr.Cells("tran_id").Value, item_node.Name)
                        End If
                    Next
                    dst_doc.AcceptChanges()

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Removes the selected specification from memory only. The next save drops it, because all
    ''' stored specifications are deleted and only remaining rows are written back.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button6.Click
        Try

            If IsNothing(dst_doc) Then Exit Sub
            If MsgBox("Are you sure you want to remove selected specific?", MsgBoxStyle.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                dg_specific.CurrentRow.DataBoundItem.Delete()
                dst_doc.AcceptChanges()
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds the specification grid through a BindingSource filtered to one line's tran_id.
    ''' Rebinding regenerates the columns, so the visible set is reapplied each time.
    ''' </summary>
    Sub load_tran_specific(ByVal tran_id As Integer)
        Dim main_dr As DataGridViewRow = dg_grn_details.CurrentRow

        Dim source = New BindingSource(dst_doc, "itemspecific")
        source.Filter = " tran_id=" & tran_id
        dg_specific.DataSource = source
        For Each column As DataGridViewColumn In dg_specific.Columns
            column.Visible = False
        Next
        dg_specific.Columns("specifications_en_name").Visible = True
        dg_specific.Columns("value").Visible = True
    End Sub

    Sub load_tran_photo(ByVal tran_id As Integer)
        Dim main_dr As DataGridViewRow = dg_grn_details.CurrentRow

        Dim source = New BindingSource(dst_doc, "itemphoto")
        source.Filter = " tran_id=" & tran_id
        dg_photo.DataSource = source
        ' Mono's grid makes no column for a byte[] field: the photo column by name.
        If Not dg_photo.Columns.Contains("photo") Then dg_photo.Columns.Add(New DataGridViewImageColumn With {.Name = "photo", .DataPropertyName = "photo"})
        For Each column As DataGridViewColumn In dg_photo.Columns
            column.Visible = False
        Next
        dg_photo.Columns("photo").Visible = True
        dg_photo.Columns("descr").Visible = True
    End Sub

    ''' <summary>
    ''' Keeps the specification and photo grids showing the children of whichever line is current.
    ''' </summary>
    Private Sub dg_grn_details_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dg_grn_details.SelectionChanged
        ' Any error while rebinding the two side grids is skipped, and the handler goes on.
        On Error Resume Next
        If Not IsNothing(dg_grn_details.CurrentRow) Then
            load_tran_specific(dg_grn_details.CurrentRow.Cells("tran_id").Value)
            load_tran_photo(dg_grn_details.CurrentRow.Cells("tran_id").Value)
        End If
    End Sub
    ''' <summary>
    ''' Turns stored bytes into an image. It returns Nothing for an empty array, and after an error
    ''' it shows a message and returns Nothing.
    ''' </summary>
    Function read_photo(ByVal b() As Byte) As System.Drawing.Image
        Try
            If Not IsDBNull(b) Then
                If b.Length > 0 Then
                    Dim m As New System.IO.MemoryStream(b, True)
                    m.Write(b, 0, b.Length)
                    ' The outer Bitmap copies the decoded image, so the result does not depend on
                    ' the stream staying open.
                    Dim bmp As New Bitmap(New Bitmap(m))
                    Return bmp
                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Function

    ''' <summary>
    ''' Adds a photo row marked "new" under the line's current tran_id. The save re-keys it to the
    ''' database id along with the line.
    ''' </summary>
    Sub add_photo(photo() As Byte, ByVal tran_id As Integer, ByVal photo_id As Integer, ByVal descr As String)
        Dim dr As DataRow = dst_doc.Tables("itemphoto").Rows.Add()
        dr("photo") = photo
        dr("tran_id") = tran_id
        dr("photo_id") = photo_id
        dr("descr") = descr

        dr("status") = "new"
    End Sub
    ''' <summary>
    ''' Gives the next photo id as the highest photo_id among all of the document's photos plus one,
    ''' so ids 1 and 4 give 5 and no photos give 1.
    ''' </summary>
    Function get_new_photo_id() As Integer
        Dim new_photo_id As Integer
        For Each dr As DataRow In dst_doc.Tables("itemphoto").Rows
            If dr("photo_id") > new_photo_id Then
                new_photo_id = dr("photo_id")
            End If
        Next
        Return new_photo_id + 1
    End Function

    ''' <summary>
    ''' Takes the image shown in the capture dialog, stores it as PNG bytes on the current line with
    ''' the next photo id and an empty description, and then refreshes the photo grid.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_add_photo.Click

        If Not IsNothing(dg_grn_details.CurrentRow) Then
            If Not IsNothing(dst_doc) Then
                Dim main_dr As DataGridViewRow = dg_grn_details.CurrentRow
                Dim dlg As New frmgetimage

                If dlg.ShowDialog = DialogResult.OK Then

                    Dim bmp = New Bitmap(dlg.PictureBox1.BackgroundImage)
                    Dim stream1 As New MemoryStream()
                    bmp.Save(stream1, System.Drawing.Imaging.ImageFormat.Png)
                    Dim bytes1() As Byte
                    bytes1 = stream1.ToArray()
                    add_photo(bytes1, dg_grn_details.CurrentRow.Cells("tran_id").Value, get_new_photo_id, "")
                    dst_doc.AcceptChanges()
                    load_tran_photo(dg_grn_details.CurrentRow.Cells("tran_id").Value)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes the selected photo from memory only. The next save deletes all stored photos and
    ''' writes back only those left.
    ''' </summary>
    Private Sub btn_remove_photo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_remove_photo.Click
        Try

            If IsNothing(dst_doc) Then Exit Sub
            If MsgBox("Are you sure you want to remove selected photo?", MsgBoxStyle.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                dg_photo.CurrentRow.DataBoundItem.Delete()
                dst_doc.AcceptChanges()
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the selected photo in a new window the size of the image. Errors, such as a row
    ''' without a picture, are skipped.
    ''' </summary>
    Private Sub dg_photo_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles dg_photo.DoubleClick
        On Error Resume Next
        Dim photo As Bitmap = read_photo(dg_photo.CurrentRow.Cells("photo").Value)
        Dim form As New Form()
        form.BackgroundImage = photo
        form.BackgroundImageLayout = ImageLayout.Center
        form.Size = photo.Size
        form.Show()
    End Sub

    ''' <summary>
    ''' Posting sets state to "p" and saves through the save button's handler, which asks for
    ''' confirmation again. The form is then cleared whatever that answer was, and clearing sets
    ''' state back to "o".
    ''' </summary>
    Private Sub btn_post_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_post.Click
        If MsgBox("Are you sure you want to post to account ?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = DialogResult.Yes Then
            state = "p"
            btn_update_record_Click(sender, New EventArgs)
            clear_document()
        End If
    End Sub

    ''' <summary>
    ''' Fills the closing inventory report from the procedure for the reference in the text box, and
    ''' then shows it in a new viewer form.
    ''' </summary>
    Private Sub btn_print_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_print.Click
        Try
            Dim str As String = "rpt_closing_inventory_report"
            Dim cmd As New SqlCommand(str, Connect)
            cmd.CommandType = CommandType.StoredProcedure


            cmd.Parameters.Add("@doc_ref", txt_doc_ref.Text)

            Dim dst As New DataSet
            Dim da As New SqlDataAdapter(cmd)
            Dim rpt As New rpt_closing_inventory_report
            da.Fill(dst, "rpt_closing_inventory_report")
            Dim frm As New frm_rpt_view
            rpt.SetDataSource(dst)
            ' The report's storename parameter is always given False here.
            rpt.SetParameterValue("storename", False)
            frm.CrystalReportViewer1.ReportSource = rpt
            frm.Show()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub frm_closing_stock_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

    End Sub
End Class
