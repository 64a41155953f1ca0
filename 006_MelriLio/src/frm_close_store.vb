' A Windows form for counting closing stock: staff pick a category, a warehouse and a date, enter
' counted quantities and unit costs per item, and can print the day's count. The form's Load event
' binds the two combo boxes and only then sets IsLoaded. After that, changing the category,
' warehouse or date reruns Load_Data, which rebuilds the grid. Every edit to a quantity or cost
' cell is written to the database at once by Update_Record, which also replaces the item's CS
' stock posting for the day. All database work shares the one connection held in cn and handed out
' by Connect.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Public Class frm_close_store
    Public property IsLoaded As Boolean = False
    ''' <summary>
    ''' Hands out the shared connection, replacing it with the result of Get_Connection whenever it
    ''' is not open. Every read also clears all SqlClient connection pools first. In the designer it
    ''' returns Nothing.
    ''' </summary>
    Public Property Connect() As SqlConnection

        Get
            SqlConnection.ClearAllPools()
            If Me.DesignMode Then
                Return Nothing
            End If
            If Cn.State <> ConnectionState.Open Then
                Cn = Get_Connection()
            End If
            Return Cn
        End Get
        Set(ByVal value As SqlConnection)
            Cn = value
        End Set
    End Property
    ''' <summary>
    ''' VB names are case-insensitive, so this is the same field as the Cn used in Connect. It
    ''' starts as a new, unopened connection, so the first read of Connect always calls
    ''' Get_Connection.
    ''' </summary>
    Dim cn As New SqlClient.SqlConnection
    ''' <summary>
    ''' Holds the grid's data between loads. Tables(1) is the bound table after Load_Data merges the
    ''' uncounted items into it.
    ''' </summary>
    Dim dst_data As DataSet
    ''' <summary>
    ''' Fills the category and warehouse combos from one two-statement batch. Binding their
    ''' DataSource can raise their change events, which the handlers ignore until IsLoaded is set.
    ''' </summary>
    Sub LoadGroups()
        Try
            Dim ds As New DataSet
            ' First result set: only specifications that have a parent. Second: the warehouses of
            ' the current branch. Only @branch_master_id is referenced in the SQL.
            Dim sql As String = " select * from inv_specifications_master where specifications_parent_id is not null  ;"
            sql += "select * from inventory_master where branch_master_id=@branch_master_id;"
            Dim cmd As New SqlClient.SqlCommand(sql, Me.Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.Parameters.Add("@specifications_parent_id", 0)
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            ' The batch yields two tables in ds, used by position: Tables(0) for categories and
            ' Tables(1) for warehouses.
            da.Fill(ds, "load_pos_groups")
            cmb_categories.DataSource = ds.Tables(0)
            If Selected_Language = "arabic" Then
                cmb_categories.DisplayMember = "specifications_ar_name"
            Else

                cmb_categories.DisplayMember = "specifications_en_name"
            End If
            cmb_categories.ValueMember = "specifications_id"

            cmb_inventory.DataSource = ds.Tables(1)
            If Selected_Language = "arabic" Then
                cmb_inventory.DisplayMember = "inventory_master_name"

            Else

                cmb_inventory.DisplayMember = "inventory_master_name"
            End If
            cmb_inventory.ValueMember = "inventory_master_id"
            da.Dispose()
            cmd.Dispose()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the grid for the selected category, warehouse and date. It lists the rows already
    ''' counted, followed by the category's items that have no count yet, so each item-and-barcode
    ''' pair appears once.
    ''' </summary>
    Sub Load_Data()
        Try
            dst_data = New DataSet

            ' Lists the category's items and their barcodes that have not been counted for this
            ' date and warehouse. They are matched on a text key of item id, a dash and barcode
            ' id, with a missing barcode as an empty string. For example, item 12 with barcode 3
            ' gives "12-3", and item 12 with no price-list row gives "12-".
            Dim sql As String = "SELECT DISTINCT inv_item_master.item_master_id, inv_item_price_list.barcode_master_id, inv_item_master.item_master_en_name, inv_item_master.item_master_ar_name
FROM            inv_item_master INNER JOIN
                         inv_item_master_specifications ON inv_item_master.item_master_id = inv_item_master_specifications.item_master_id LEFT OUTER JOIN
                         inv_item_price_list ON inv_item_master.item_master_id = inv_item_price_list.item_master_id 
WHERE        ((CONVERT(varchar(50), inv_item_master.item_master_id) + '-' + CONVERT(varchar(50), isnull(inv_item_price_list.barcode_master_id,''))) NOT IN
                             (SELECT        CONVERT(varchar(50), item_master_id) + '-' + CONVERT(varchar(50), isnull(barcode_master_id,'')) AS Expr1
                                FROM            inventory_close_document
                                WHERE        (doc_date = @doc_date) AND (inventory_master_id = @inventory_master_id))) AND (inv_item_master_specifications.specifications_id
 = @specifications_parent_id) "
            ' Second result set: the counts already saved for this date and warehouse, limited to
            ' items that carry the selected specification. These rows have an id, a qty and costs.
            sql += " SELECT    distinct  inventory_close_document.id,  inventory_close_document.item_master_id, inventory_close_document.barcode_master_id, inventory_close_document.qty, inventory_close_document.unit_cost, inventory_close_document.total_cost, 
                         inv_item_price_list.barcode, inv_item_master.item_master_en_name, inv_item_master.item_master_ar_name
FROM            inventory_close_document LEFT OUTER JOIN
                         inv_item_price_list ON inventory_close_document.item_master_id = inv_item_price_list.item_master_id AND 
                         inventory_close_document.barcode_master_id = inv_item_price_list.barcode_master_id INNER JOIN
                         inv_item_master ON inventory_close_document.item_master_id = inv_item_master.item_master_id   
  where doc_date=@doc_date and inventory_master_id=@inventory_master_id and inventory_close_document.item_master_id in (select inv_item_master_specifications.item_master_id from inv_item_master_specifications where specifications_id=@specifications_parent_id);"

            Dim cmd = New SqlClient.SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.Parameters.Add("@specifications_parent_id", cmb_categories.SelectedValue)
            cmd.Parameters.Add("@doc_date", Format(DateTimePicker1.Value, date_frmt))
            cmd.Parameters.Add("@inventory_master_id", cmb_inventory.SelectedValue)
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dst_data, "frm_close_store")
            ' Appends the uncounted items into the saved counts. Their id, qty, unit_cost and
            ' total_cost stay empty, which later makes Update_Record insert rather than update
            ' them.
            dst_data.Tables(1).Merge(dst_data.Tables(0), False)

            ' These column settings assume the merged table has id, barcode, qty, unit_cost and
            ' total_cost columns. A missing column raises an error, which is shown in the message
            ' box.
            DataGridView1.DataSource = dst_data
            DataGridView1.DataMember = dst_data.Tables(1).TableName
            DataGridView1.Columns("id").Visible = False
            DataGridView1.Columns("barcode_master_id").Visible = False
            DataGridView1.Columns("item_master_id").Visible = False
            ' Both name columns are moved to position 0. The language check below hides one of
            ' them, so the visible name comes first, with the barcode next.
            DataGridView1.Columns("item_master_en_name").DisplayIndex = 0
            DataGridView1.Columns("item_master_ar_name").DisplayIndex = 0
            DataGridView1.Columns("barcode").DisplayIndex = 1

            DataGridView1.Columns("item_master_en_name").ReadOnly = True
            DataGridView1.Columns("item_master_en_name").DefaultCellStyle.BackColor = Color.LightGray
            DataGridView1.Columns("item_master_ar_name").ReadOnly = True
            DataGridView1.Columns("item_master_ar_name").DefaultCellStyle.BackColor = Color.LightGray
            DataGridView1.Columns("barcode").ReadOnly = True
            DataGridView1.Columns("barcode").DefaultCellStyle.BackColor = Color.LightGray
            ' Headers are set in Arabic for the Arabic UI. In English only the barcode header is
            ' renamed, and the other columns keep their field names.
            If Selected_Language = "arabic" Then
                DataGridView1.Columns("item_master_en_name").Visible = False
                DataGridView1.Columns("barcode").HeaderText = "الحجم"
                DataGridView1.Columns("item_master_ar_name").HeaderText = "اسم الصنف"
                DataGridView1.Columns("qty").HeaderText = "الكميه"
                DataGridView1.Columns("unit_cost").HeaderText = "تكلفة الوحدة"
                DataGridView1.Columns("total_cost").HeaderText = "الاجمالى"
            Else
                DataGridView1.Columns("item_master_ar_name").Visible = False
                DataGridView1.Columns("barcode").HeaderText = "Barcode/Size"

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the document id from the picked date as the year followed by a two-digit month and a
    ''' two-digit day, so the 3rd month and 9th day give the year followed by "0309". Every
    ''' warehouse shares this id for the same day.
    ''' </summary>
    Function GetDOc_Id() As String

        Return DateTimePicker1.Value.Year & Format(DateTimePicker1.Value.Month, "00") & Format(DateTimePicker1.Value.Day, "00")
    End Function
    ''' <summary>
    ''' Saves one grid row as a single SQL batch. It inserts or updates the count row, then deletes
    ''' and re-creates the item's CS stock posting for this document and warehouse through
    ''' update_sc_tran.
    ''' </summary>
    Sub Update_Record(dr As DataGridViewRow)
        Try

            Dim sql As String = "declare @counter int ;"
            sql += " declare @old_qty decimal(18,2) ;"
            sql += " declare @variant_qty decimal(18,2) ;"
            sql += " declare @closed_qty decimal(18,2) ;"
            ' This sums this document's CS posting for the item in this warehouse, the one that
            ' the delete below removes.
            sql += " set @closed_qty = isnull((select sum(qty) from sc_tran where item_master_id=@item_master_id and inv_master_id=@inventory_master_id and prd=@prd and year=@year and doc_type='CS' and doc_ref=@doc_id),0) "
            ' Book stock with this document's CS posting taken out, so saving the same row again
            ' compares against the same base. With no sc_qty row book stock counts as 0.
            sql += " set @old_qty =  isnull((select qty from sc_qty where item_master_id=@item_master_id and inv_master_id=@inventory_master_id),0)- @closed_qty "
            ' The variance is the counted qty minus the book stock. For example, if sc_qty holds
            ' 10 and this document already posted -2, then @closed_qty is -2 and @old_qty is 12. A
            ' count of 9 then gives a variance of -3.
            sql += " set @variant_qty = (@old_qty *-1) + @qty;"
            ' A new row's id cell is empty, so the parameter is NULL and no row matches. That
            ' sends the batch down the insert branch.
            sql += "set @counter = (select count(*) from  inventory_close_document where id=@id);"
            sql += "if @counter =0 begin "
            sql += "insert into inventory_close_document (doc_id, doc_date, branch_master_id, inventory_master_id, item_master_id, barcode_master_id, qty, unit_cost, total_cost,old_qty,variant_qty) values (@doc_id, @doc_date, @branch_master_id, @inventory_master_id, @item_master_id, @barcode_master_id, @qty, @unit_cost, @total_cost,@old_qty,@variant_qty) ;"
            ' The new identity is written back into @id, which is an InputOutput parameter, so the
            ' caller can store it in the row.
            sql += " set @id=(SELECT SCOPE_IDENTITY()); end "
            sql += " if @counter > 0 begin "
            sql += " update inventory_close_document set   qty=@qty, unit_cost=@unit_cost, total_cost=@total_cost,old_qty=@old_qty,variant_qty=@variant_qty  where id=@id and inventory_master_id=@inventory_master_id and branch_master_id=@branch_master_id;"
            sql += " end "

            ' Removing this item's posting for the day first makes update_sc_tran replace it
            ' instead of adding a second one.
            ' The posting carries the variance of all the item's rows in this document.
            sql += " declare @item_variant_qty decimal(18,2) ;"
            ' Sums the counts of every barcode row of this item in the document and subtracts the
            ' book stock once. For example, rows of 4 and 5 against @old_qty 12 give -3.
            sql += " set @item_variant_qty = isnull((select sum(qty) from inventory_close_document where item_master_id=@item_master_id and doc_id=@doc_id and inventory_master_id=@inventory_master_id),0) - @old_qty ;"
            sql += " delete from sc_tran where item_master_id=@item_master_id and doc_ref=@doc_id and doc_type=@doc_type and inv_master_id=@inventory_master_id ;"
            sql += " exec   update_sc_tran @doc_id,@doc_date,@doc_type,@year, @prd,@item_master_id,@inventory_master_id,@branch_master_id,@item_variant_qty,0,@unit_cost ;"
            Dim cmd = New SqlClient.SqlCommand(sql, Connect)
            ' The id goes in and comes back out, so a row inserted on its first edit is updated on
            ' later edits instead of being inserted twice.
            cmd.Parameters.Add("@id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@id").Value = dr.Cells("id").Value
            cmd.Parameters.Add("@doc_date", Format(DateTimePicker1.Value, date_frmt))
            cmd.Parameters.Add("@doc_id", GetDOc_Id())
            cmd.Parameters.Add("@doc_type", "CS")
            cmd.Parameters.Add("@year", DateTimePicker1.Value.Year)
            ' The period is passed as a two-digit month string, for example "03", alongside the
            ' numeric year.
            cmd.Parameters.Add("@prd", Format(DateTimePicker1.Value.Month, "00"))
            cmd.Parameters.Add("@item_master_id", dr.Cells("item_master_id").Value)
            cmd.Parameters.Add("@barcode_master_id", dr.Cells("barcode_master_id").Value)
            cmd.Parameters.Add("@inventory_master_id", cmb_inventory.SelectedValue)
            cmd.Parameters.Add("@qty", dr.Cells("qty").Value)
            cmd.Parameters.Add("@unit_cost", dr.Cells("unit_cost").Value)
            cmd.Parameters.Add("@total_cost", dr.Cells("total_cost").Value)

            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.ExecuteNonQuery()
            ' Stores the identity from the batch in the grid row. Later saves of this row then
            ' take the update branch.
            dr.Cells("id").Value = cmd.Parameters("@id").Value
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    Sub Close_store()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Keyboard_Show()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Display_Desktop()
    End Sub

    Private Sub btn_close_Click(sender As Object, e As EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' LoadGroups must finish before IsLoaded is set; otherwise binding the combos would fire
    ''' Load_Data with no valid selection.
    ''' </summary>
    Private Sub frm_close_store_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadGroups()
        IsLoaded = True
    End Sub

    Private Sub cmb_categories_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_categories.SelectedValueChanged
        ' Any change to category, warehouse or date rebuilds the grid, but only after the form has
        ' loaded.
        If Not IsLoaded Then Exit Sub
        Load_Data()
    End Sub

    Private Sub cmb_inventory_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_inventory.SelectedIndexChanged
        If Not IsLoaded Then Exit Sub
        Load_Data()
    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        If Not IsLoaded Then Exit Sub
        Load_Data()
    End Sub

    ''' <summary>
    ''' Header clicks are ignored because their index is negative. A click on a qty or unit_cost
    ''' cell opens an entry dialog showing both item names.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If e.ColumnIndex < 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        Select Case DataGridView1.Columns(e.ColumnIndex).Name
            Case "qty", "unit_cost"
                Dim frm As New frm_daily_stock_qty
                frm.lbl_item_name.Text = DataGridView1.Rows(e.RowIndex).Cells("item_master_en_name").Value & vbCrLf & DataGridView1.Rows(e.RowIndex).Cells("item_master_ar_name").Value
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' Writing the value raises CellValueChanged, which recomputes the total and
                    ' saves the row.
                    DataGridView1.Rows(e.RowIndex).Cells(DataGridView1.Columns(e.ColumnIndex).Name).Value = frm.TextBox1.Text
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Each accepted change to qty or unit_cost saves immediately. Setting total_cost here raises
    ''' this event again, but that column falls outside the Select, so it does not save a second
    ''' time.
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If IsLoaded = False Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        Select Case DataGridView1.Columns(e.ColumnIndex).Name
            Case "qty", "unit_cost"
                Dim row As DataGridViewRow = DataGridView1.Rows(e.RowIndex)
                ' For example, a qty of 4 and a unit_cost of 2.5 give a total_cost of 10.
                row.Cells("total_cost").Value = IsNull(row.Cells("qty").Value, 0) * IsNull(row.Cells("unit_cost").Value, 0)
                Update_Record(row)
        End Select

    End Sub

    ''' <summary>
    ''' Adjusts typed input for qty and unit_cost, based on the cell's current value passed through
    ''' IsNull with 0.
    ''' </summary>
    Private Sub DataGridView1_CellParsing(sender As Object, e As DataGridViewCellParsingEventArgs) Handles DataGridView1.CellParsing
        If IsLoaded = False Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        Select Case DataGridView1.Columns(e.ColumnIndex).Name
            Case "qty", "unit_cost"
                ' When the current value is not negative, text that is not a number and negative
                ' numbers both become 1.
                If IsNull(DataGridView1(e.ColumnIndex, e.RowIndex).Value, 0) >= 0 Then

                    If Not IsNumeric(e.Value) Then
                        Dim r As Double = 1
                        e.Value = r

                    Else
                        If IsNumeric(e.Value) Then
                            If e.Value < 0 Then
                                Dim r As Double = 1
                                e.Value = r
                            End If
                        End If
                    End If
                Else
                    ' When the current value is already negative, any input is replaced with 0 and
                    ' marked as parsed, so the grid applies no parsing of its own.
                    Dim r As Double = 0
                    e.Value = r
                    e.ParsingApplied = True
                End If
        End Select

    End Sub

    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click
        ' Close_store runs only when the user answers Yes.
        If MsgBox("are you sure want to close today inventory?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = DialogResult.Yes Then
            Close_store()
        End If
    End Sub

    Private Sub btn_print_Click(sender As Object, e As EventArgs) Handles btn_print.Click
        Try

            ' The report covers every category for the date and warehouse. The inner join drops
            ' counts with no group in inv_specifications_master.
            Dim sql As String = "SELECT DISTINCT 
                         inventory_close_document.id, inventory_close_document.item_master_id, inventory_close_document.barcode_master_id, inventory_close_document.qty, inventory_close_document.unit_cost, 
                         inventory_close_document.total_cost, inv_item_price_list.barcode, inv_item_master.item_master_en_name, inv_item_master.item_master_ar_name, inv_item_master.group_id, 
                         inv_specifications_master.specifications_en_name, inv_specifications_master.specifications_ar_name
FROM            inventory_close_document LEFT OUTER JOIN
                         inv_item_price_list ON inventory_close_document.item_master_id = inv_item_price_list.item_master_id AND 
                         inventory_close_document.barcode_master_id = inv_item_price_list.barcode_master_id INNER JOIN
                         inv_item_master ON inventory_close_document.item_master_id = inv_item_master.item_master_id INNER JOIN
                         inv_specifications_master ON inv_item_master.group_id = inv_specifications_master.specifications_id   
  where doc_date=@doc_date and inventory_master_id=@inventory_master_id ;"

            Dim cmd = New SqlClient.SqlCommand(sql, Connect)
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.Parameters.Add("@specifications_parent_id", cmb_categories.SelectedValue)
            cmd.Parameters.Add("@doc_date", Format(DateTimePicker1.Value, date_frmt))
            cmd.Parameters.Add("@inventory_master_id", cmb_inventory.SelectedValue)
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds, "frm_close_store")


            ' A .rpt file in the reports folder under the startup path is used when present.
            ' Otherwise the report class built into the program is used.
            Dim rpt As New ReportDocument

            If Selected_Language = "arabic" Then
                Dim fname As String = Application.StartupPath & "\reports\rpt_close_store_ar.rpt"
                If IO.File.Exists(fname) Then
                    rpt.Load(fname, CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                Else
                    ' The empty ReportDocument is disposed before it is replaced by the built-in
                    ' report.
                    rpt.Dispose()
                    rpt = New rpt_close_store_ar
                End If

            Else
                Dim fname As String = Application.StartupPath & "\reports\rpt_close_store_en.rpt"
                If IO.File.Exists(fname) Then
                    rpt.Load(fname, CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                Else

                    rpt.Dispose()
                    rpt = New rpt_close_store_en
                End If

            End If
            ' The report is bound to every table the query filled into ds.
            rpt.SetDataSource(ds)
            Dim frm As New frm_report_viewer(Nothing)
            frm.CrystalReportViewer1.ReportSource = rpt

            frm.ShowDialog()
            ' The viewer is modal, so the report is closed and disposed only after the user closes
            ' the viewer.
            rpt.Close()
            rpt.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    Private Sub btn_sub_add_Click(sender As Object, e As EventArgs) Handles btn_sub_add.Click
        Dim frm As New frm_items_master
        frm.ShowDialog()
        ' Reloads the grid after the item form closes, so items added there show up for counting.
        Load_Data()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim frm As New frm_imports_items
        ' Opens the import form in closing-stock mode with the same document id, date and
        ' warehouse that Update_Record uses. The grid is not reloaded afterwards.
        frm.SelectedImport_Mode = frm_imports_items.ImportMode.CLosingStock
        frm.Doc_ID = GetDOc_Id()
        frm.doc_date = Format(DateTimePicker1.Value, date_frmt)
        frm.Selected_Inventory_master_id = cmb_inventory.SelectedValue
        frm.ShowDialog()
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
End Class
