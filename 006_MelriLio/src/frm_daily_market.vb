' Keeps a daily stock sheet for one inventory location: for the chosen date it lists the items of
' one category with their opening, purchased, out, damaged and closing quantities, saves each
' edited row to inv_daily_market, and can carry a day's closing quantities into the next day's
' opening quantities. On form load LoadGroups fills the category and inventory combos. After that,
' any change of category, inventory or date reruns Load_Data, which rebuilds the grid. A grid edit
' passes through CellParsing and then CellValueChanged, which recomputes close_qty and saves the
' row through Update_Record. The shared IsLoaded flag keeps these handlers idle while the combos
' are first bound.
Imports System.Data.SqlClient
Public Class frm_daily_market
    ''' <summary>
    ''' Stays False until LoadGroups has finished in the Load handler. Binding the combos raises
    ''' their change events, and while this is False those handlers do not run Load_Data against
    ''' combos that are only half set up.
    ''' </summary>
    Public Property IsLoaded As Boolean = False

    ''' <summary>
    ''' Every database call on the form gets its connection here. Each read clears the pools,
    ''' returns Nothing in the designer, and replaces cn with the result of conn.Get_Connection
    ''' whenever cn is not open, so callers do not open the connection themselves.
    ''' </summary>
    Public Property Connect As SqlConnection
        Get

            SqlConnection.ClearAllPools()
            If Me.DesignMode Then
                Return Nothing
            End If
            If cn.State <> ConnectionState.Open Then
                cn = conn.Get_Connection
            End If
            Return cn
        End Get
        Set(ByVal value As SqlConnection)
            cn = value
        End Set
    End Property
    ''' <summary>
    ''' Backing field for Connect. It starts as an unopened connection, so the first read of Connect
    ''' goes through conn.Get_Connection.
    ''' </summary>
    Dim cn As New SqlConnection
    ''' <summary>
    ''' Holds the grid's current data. It is rebuilt on every Load_Data call, and DataGridView1
    ''' stays bound to its second table.
    ''' </summary>
    Dim dst_data As DataSet
    ''' <summary>
    ''' Runs two queries in one command. Result set 0 becomes the category list and result set 1
    ''' becomes the inventory list for the current branch. Both are read back by position, because
    ''' Fill gives the second table a generated name.
    ''' </summary>
    Public Sub LoadGroups()
        Try
            Dim ds As New DataSet
            Dim str As String = " select * from inv_specifications_master where specifications_parent_id is not null  ;"
            str &= "select * from dbo.inventory_master where branch_master_id=@branch_master_id;"
            Dim cmd As New SqlCommand(str, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.Parameters.Add("@specifications_parent_id", 0)
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(ds, "load_pos_groups")
            cmb_categories.DataSource = ds.Tables(0)
            ' The category caption column follows the UI language. The inventory combo shows the
            ' same name column in either language.
            If Selected_Language = "arabic" Then
                cmb_categories.DisplayMember = "specifications_ar_name"
            Else
                cmb_categories.DisplayMember = "specifications_en_name"
            End If
            ' These ValueMembers feed @specifications_parent_id and @inventory_master_id in
            ' Load_Data, Update_Record, Close_store and the print query.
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
    ''' Builds the grid from two result sets. Table 0 holds the category's items that have no row
    ''' yet for this date and inventory. Table 1 holds the rows already saved for that date and
    ''' inventory.
    ''' </summary>
    Public Sub Load_Data()
        Try
            dst_data = New DataSet
            ' An item is left out when its key is already present among the day's saved rows. The
            ' key is the item id, a dash and the barcode id, so item 12 with barcode 3 gives
            ' "12-3". The LEFT JOIN keeps items that have no price-list row, with a blank barcode
            ' in Name.
            Dim str As String = "SELECT DISTINCT inv_item_master.item_master_id, inv_item_master.item_master_en_name + ' ' + isnull(inv_item_price_list.barcode,'') AS Name, inv_item_price_list.barcode_master_id
FROM            inv_item_master INNER JOIN
                         inv_item_master_specifications ON inv_item_master.item_master_id = inv_item_master_specifications.item_master_id LEFT OUTER JOIN
                         inv_item_price_list ON inv_item_master.item_master_id = inv_item_price_list.item_master_id
WHERE        ((CONVERT(varchar(50), inv_item_master.item_master_id) + '-' + CONVERT(varchar(50), isnull(inv_item_price_list.barcode_master_id,''))) NOT IN
                             (SELECT        CONVERT(varchar(50), item_master_id) + '-' + CONVERT(varchar(50), isnull(barcode_master_id,'')) AS Expr1
                                FROM            inv_daily_market
                                WHERE        (doc_date = @doc_date) AND (inventory_master_id = @inventory_master_id))) AND (inv_item_master_specifications.specifications_id
 = @specifications_parent_id) "
            ' Name is rebuilt from the item's English name and its barcode, so saved rows look the
            ' same as the unsaved rows from table 0.
            str &= "Select ((select item_master_en_name from inv_item_master where inv_item_master.item_master_id=inv_daily_market.item_master_id ) +  ' '  + (select top(1) isnull(barcode,'') from inv_item_price_list where inv_item_price_list.item_master_id=inv_daily_market.item_master_id and inv_item_price_list.barcode_master_id=inv_daily_market.barcode_master_id ))  as Name ,id, doc_date, item_master_id, barcode_master_id, inventory_master_id, open_qty, buy_qty, sale_qty, phisical_sale, damage_qty, close_qty from inv_daily_market  where doc_date=@doc_date and inventory_master_id=@inventory_master_id and item_master_id in (select item_master_id from inv_item_master_specifications where specifications_id=@specifications_parent_id);"
            Dim cmd As New SqlCommand(str, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.Parameters.Add("@specifications_parent_id", cmb_categories.SelectedValue)
            ' The date goes in as text formatted with date_frmt. Update_Record, Close_store and
            ' the print query use the same format, so all of them match the same stored doc_date.
            cmd.Parameters.Add("@doc_date", Format(DateTimePicker1.Value, date_frmt))
            cmd.Parameters.Add("@inventory_master_id", cmb_inventory.SelectedValue)
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dst_data, "load_data")
            ' With no primary keys defined, Merge appends each unsaved item to table 1. Those rows
            ' have item_master_id, barcode_master_id and Name filled in but a null id and null
            ' quantities. Their first edit makes Update_Record insert them.
            dst_data.Tables(1).Merge(dst_data.Tables(0), False)
            DataGridView1.DataSource = dst_data
            DataGridView1.DataMember = dst_data.Tables(1).TableName
            ' The id and key columns stay in the grid, hidden, because Update_Record reads them
            ' from the row.
            DataGridView1.Columns("id").Visible = False
            DataGridView1.Columns("doc_date").Visible = False
            DataGridView1.Columns("barcode_master_id").Visible = False
            DataGridView1.Columns("inventory_master_id").Visible = False
            DataGridView1.Columns("item_master_id").Visible = False
            DataGridView1.Columns("phisical_sale").Visible = False
            ' open_qty comes from Close_store and close_qty is computed in CellValueChanged, so
            ' both are locked along with Name and shaded grey.
            DataGridView1.Columns("Name").ReadOnly = True
            DataGridView1.Columns("Name").DefaultCellStyle.BackColor = Color.LightGray
            DataGridView1.Columns("open_qty").ReadOnly = True
            DataGridView1.Columns("open_qty").DefaultCellStyle.BackColor = Color.LightGray
            DataGridView1.Columns("close_qty").ReadOnly = True
            DataGridView1.Columns("close_qty").DefaultCellStyle.BackColor = Color.LightGray
            ' The headers switch on the same Selected_Language value as the combos.
            If Selected_Language = "arabic" Then
                DataGridView1.Columns("open_qty").HeaderText = "اول المدة"
                DataGridView1.Columns("buy_qty").HeaderText = "مشتريات"
                DataGridView1.Columns("sale_qty").HeaderText = "مخرجات"
                DataGridView1.Columns("phisical_sale").HeaderText = "مبيعات"
                DataGridView1.Columns("damage_qty").HeaderText = "الهالك"
                DataGridView1.Columns("close_qty").HeaderText = "اخر الكمية"
            Else
                DataGridView1.Columns("open_qty").HeaderText = "Open Qty"
                DataGridView1.Columns("buy_qty").HeaderText = "Purchase"
                DataGridView1.Columns("sale_qty").HeaderText = "Out"
                DataGridView1.Columns("phisical_sale").HeaderText = "Sales"
                DataGridView1.Columns("damage_qty").HeaderText = "Damage"
                DataGridView1.Columns("close_qty").HeaderText = "Close Qty"
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    ''' <summary>
    ''' Saves one grid row as an insert or an update, chosen by whether a row with the cell's id
    ''' exists. A new row's id is null, so the count is 0 and the script inserts it.
    ''' </summary>
    Public Sub Update_Record(ByVal dr As DataGridViewRow)
        Try
            ' After an insert, @id is set from SCOPE_IDENTITY. The update matches on id and
            ' inventory_master_id only, and it does not change doc_date.
            Dim str As String = "declare @counter int ;" _
                & "set @counter = (select count(*) from  inv_daily_market where id=@id);" _
                & "if @counter =0 begin " _
                & "insert into inv_daily_market (doc_date, item_master_id, barcode_master_id, inventory_master_id, open_qty, buy_qty, sale_qty, phisical_sale, damage_qty, close_qty) values (@doc_date, @item_master_id, @barcode_master_id, @inventory_master_id, @open_qty, @buy_qty, @sale_qty, @phisical_sale, @damage_qty, @close_qty) ;" _
                & "set @id=(SELECT SCOPE_IDENTITY()); end " _
                & "if @counter > 0 begin " _
                & "update inv_daily_market set item_master_id=@item_master_id, barcode_master_id=@barcode_master_id, open_qty=@open_qty, buy_qty=@buy_qty, sale_qty=@sale_qty, phisical_sale=@phisical_sale, damage_qty=@damage_qty, close_qty=@close_qty where id=@id and inventory_master_id=@inventory_master_id;" _
                & " end "
            Dim cmd As New SqlCommand(str, Connect)
            ' @id is declared InputOutput so the new identity can come back from the script.
            cmd.Parameters.Add("@id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@id").Value = dr.Cells("id").Value
            cmd.Parameters.Add("@doc_date", Format(DateTimePicker1.Value, date_frmt))
            cmd.Parameters.Add("@item_master_id", dr.Cells("item_master_id").Value)
            cmd.Parameters.Add("@barcode_master_id", dr.Cells("barcode_master_id").Value)
            cmd.Parameters.Add("@inventory_master_id", cmb_inventory.SelectedValue)
            cmd.Parameters.Add("@open_qty", dr.Cells("open_qty").Value)
            cmd.Parameters.Add("@buy_qty", dr.Cells("buy_qty").Value)
            cmd.Parameters.Add("@sale_qty", dr.Cells("sale_qty").Value)
            cmd.Parameters.Add("@phisical_sale", dr.Cells("phisical_sale").Value)
            cmd.Parameters.Add("@damage_qty", dr.Cells("damage_qty").Value)
            cmd.Parameters.Add("@close_qty", dr.Cells("close_qty").Value)
            cmd.ExecuteNonQuery()
            ' Writing the returned id into the hidden cell means the next edit of this row updates
            ' it instead of inserting a second row.
            dr.Cells("id").Value = cmd.Parameters("@id").Value
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    ''' <summary>
    ''' Carries the picked day into the next day for the selected inventory. For 5 -&gt; 6, each
    ''' item and barcode pair on day 5 that has no row on day 6 gets a new row on day 6 with
    ''' open_qty set to day 5's close_qty and zeros elsewhere. After that, every day-6 row for this
    ''' inventory has its open_qty refreshed from day 5's close_qty.
    ''' </summary>
    Public Sub Close_store()
        Dim str As String
        Try
            str &= "insert into inv_daily_market (doc_date, item_master_id, barcode_master_id, inventory_master_id, open_qty, buy_qty, sale_qty, phisical_sale, damage_qty, close_qty) "
            ' Two rows are treated as the same item and barcode when both barcode ids are equal or
            ' both are null. A plain equality test would never match two nulls.
            str &= " select @new_doc_date, item_master_id, barcode_master_id, inventory_master_id, close_qty, 0, 0, 0, 0, 0 from inv_daily_market where doc_date = @closed_doc_date and inventory_master_id = @inventory_master_id and not exists (select 1 from inv_daily_market inv_daily_market_n where inv_daily_market_n.doc_date = @new_doc_date and inv_daily_market_n.inventory_master_id = @inventory_master_id and inv_daily_market_n.item_master_id = inv_daily_market.item_master_id and (inv_daily_market_n.barcode_master_id = inv_daily_market.barcode_master_id or (inv_daily_market_n.barcode_master_id is null and inv_daily_market.barcode_master_id is null))) ;"

            ' The update runs after the insert in the same batch, so day-6 rows that already
            ' existed also pick up day 5's closing figures.
            str &= "update inv_daily_market set  open_qty = (select close_qty from inv_daily_market inv_daily_market_2 where inv_daily_market_2.doc_date=@closed_doc_date and inv_daily_market_2.inventory_master_id = @inventory_master_id and inv_daily_market_2.item_master_id=inv_daily_market.item_master_id and (inv_daily_market_2.barcode_master_id=inv_daily_market.barcode_master_id or (inv_daily_market_2.barcode_master_id is null and inv_daily_market.barcode_master_id is null))) where doc_date=@new_doc_date and inventory_master_id=@inventory_master_id;"
            Dim cmd As New SqlCommand(str, Connect)
            cmd.Parameters.Add("@closed_doc_date", Format(DateTimePicker1.Value, date_frmt))
            ' The target date is the picked date plus one day, formatted like every other doc_date
            ' parameter.
            cmd.Parameters.Add("@new_doc_date", Format(DateAdd(DateInterval.Day, 1, DateTimePicker1.Value), date_frmt))
            cmd.Parameters.Add("@inventory_master_id", cmb_inventory.SelectedValue)
            cmd.ExecuteNonQuery()
            MsgBox("Store Closed", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    ''' <summary>
    ''' These two handlers only forward to the global Keyboard_Show and Display_Desktop routines.
    ''' </summary>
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
    ''' IsLoaded is set only after LoadGroups, because the SelectedValueChanged events raised while
    ''' binding must not run Load_Data.
    ''' </summary>
    Private Sub frm_daily_market_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call LoadGroups()
        IsLoaded = True
    End Sub

    ''' <summary>
    ''' The category, inventory and date handlers all reload the grid, so Load_Data always uses the
    ''' current values of all three.
    ''' </summary>
    Private Sub cmb_categories_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_categories.SelectedValueChanged
        If IsLoaded = True Then
            Load_Data()
        End If
    End Sub

    Private Sub cmb_inventory_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_inventory.SelectedIndexChanged
        If IsLoaded = True Then
            Load_Data()
        End If
    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        If IsLoaded = True Then
            Load_Data()
        End If
    End Sub

    ''' <summary>
    ''' Clicking an editable quantity cell opens frm_daily_stock_qty, titled with the row's Name. On
    ''' OK its text is written into the cell, and that raises CellValueChanged, which recomputes and
    ''' saves the row.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            Select Case DataGridView1.Columns(e.ColumnIndex).Name
                Case "buy_qty", "sale_qty", "phisical_sale", "damage_qty"
                    Dim frm As New frm_daily_stock_qty
                    frm.lbl_item_name.Text = DataGridView1.Rows(e.RowIndex).Cells("Name").Value
                    If frm.ShowDialog() = DialogResult.OK Then
                        DataGridView1.Rows(e.RowIndex).Cells(DataGridView1.Columns(e.ColumnIndex).Name).Value = frm.TextBox1.Text
                    End If
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Runs when any of the four editable quantities changes. close_qty is open + buy - sale -
    ''' damage with IsNull applied to each, so open 10, buy 5, sale 3 and damage 1 give 11.
    ''' phisical_sale does not enter the sum. Setting close_qty raises this event again, but that
    ''' column is not in the case list, so it does not recurse.
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If IsLoaded = True Then
            If e.RowIndex >= 0 Then
                Select Case DataGridView1.Columns(e.ColumnIndex).Name
                    Case "buy_qty", "sale_qty", "phisical_sale", "damage_qty"
                        Dim dr As DataGridViewRow = DataGridView1.Rows(e.RowIndex)
                        dr.Cells("close_qty").Value = IsNull(dr.Cells("open_qty").Value, 0) + IsNull(dr.Cells("buy_qty").Value, 0) - IsNull(dr.Cells("sale_qty").Value, 0) - IsNull(dr.Cells("damage_qty").Value, 0)
                        Update_Record(dr)
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs before a typed value is stored. When the cell's current value (IsNull, 0) is 0 or more,
    ''' non-numeric or negative input becomes 1.0 and the grid then parses it as usual. Otherwise
    ''' the value is forced to 0.0 and ParsingApplied stops further parsing.
    ''' </summary>
    Private Sub DataGridView1_CellParsing(sender As Object, e As DataGridViewCellParsingEventArgs) Handles DataGridView1.CellParsing
        If IsLoaded = True Then
            If e.RowIndex >= 0 Then
                Select Case Me.DataGridView1.Columns(e.ColumnIndex).Name
                    Case "buy_qty", "sale_qty", "phisical_sale", "damage_qty"
                        If IsNull(DataGridView1(e.ColumnIndex, e.RowIndex).Value, 0) >= 0 Then
                            If Not IsNumeric(e.Value) Then
                                e.Value = 1.0
                            End If
                            If IsNumeric(e.Value) AndAlso e.Value < 0 Then ' test for negative number
                                e.Value = 1.0
                            End If
                        Else
                            e.Value = 0.0
                            e.ParsingApplied = True
                        End If
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' The confirmation guards Close_store, which writes rows for the next day.
    ''' </summary>
    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click
        If MsgBox("are you sure want to close today inventory?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = DialogResult.Yes Then
            Close_store()
        End If
    End Sub

    ''' <summary>
    ''' Prints the saved rows for the picked date, inventory and branch. Items are joined by id, and
    ''' price-list rows by both item and barcode id. The result fills a DataSet table named
    ''' inv_daily_market for rpt_daily_market, which is shown modally in frm_report_viewer.
    ''' </summary>
    Private Sub btn_print_Click(sender As Object, e As EventArgs) Handles btn_print.Click
        Try
            Dim str As String = "SELECT       distinct  inv_daily_market.id, inv_daily_market.doc_date, inv_daily_market.item_master_id, inv_daily_market.barcode_master_id, inv_daily_market.inventory_master_id, 
                         inv_daily_market.open_qty, inv_daily_market.buy_qty, inv_daily_market.sale_qty, inv_daily_market.phisical_sale, inv_daily_market.damage_qty, inv_daily_market.close_qty, 
                         inv_item_master.item_master_en_name, isnull(inv_item_price_list.barcode,'') as barcode, inventory_master.inventory_master_name
FROM            inv_daily_market INNER JOIN
                         inventory_master ON inv_daily_market.inventory_master_id = inventory_master.inventory_master_id LEFT OUTER JOIN
                         inv_item_price_list ON inv_daily_market.item_master_id = inv_item_price_list.item_master_id AND 
                         inv_daily_market.barcode_master_id = inv_item_price_list.barcode_master_id LEFT OUTER JOIN
                         inv_item_master ON inv_daily_market.item_master_id = inv_item_master.item_master_id "
            ' @doc_date is the date_frmt text converted back with convert(datetime), so it matches
            ' the stored doc_date values written through the same format.
            str &= " where inv_daily_market.doc_date = convert(datetime,@doc_date) and inv_daily_market.inventory_master_id=@inventory_master_id and branch_master_id=@branch_master_id "
            Dim cmd As New SqlCommand(str, Connect)
            cmd.Parameters.Add("@doc_date", Format(DateTimePicker1.Value, date_frmt))
            cmd.Parameters.Add("@inventory_master_id", cmb_inventory.SelectedValue)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            Dim da As New SqlDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds, "inv_daily_market")
            Dim rpt As New rpt_daily_market
            rpt.SetDataSource(ds)
            Dim frm As New frm_report_viewer(Nothing)
            frm.CrystalReportViewer1.ReportSource = rpt
            frm.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    Private Sub cmb_categories_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_categories.SelectedIndexChanged

    End Sub
End Class
