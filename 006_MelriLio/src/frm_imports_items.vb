' Loads a menu-item sheet into a grid and writes each of its rows into the inventory database,
' either as menu items only or also as a closing-stock count. dst_items is the shared state: Load
' fills it with an empty schema, Import_To_Grid replaces it with the chosen file's contents
' (tab-separated text, or an Excel workbook read through OleDb), and Button1_Click imports from
' its items table. The import first resolves every price column to a price list id, kept in that
' column's Caption, inside one transaction. It then handles each grid row in its own transaction:
' the group, the item master, barcodes and prices per size, the optional closing-stock posting and
' the item's group link. Each row's outcome is written to its status cell, so the grid shows which
' rows failed and why.
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Public Class frm_imports_items

    ''' <summary>
    ''' Every method here shares dst_items; each load replaces it with a new DataSet, and the import
    ''' walks whatever items table it holds at that moment.
    ''' </summary>
    Dim dst_items As DataSet

    ''' <summary>
    ''' MenuItems writes items, groups, barcodes and prices only; CLosingStock also writes a
    ''' closing-stock document and stock posting for each size row.
    ''' </summary>
    Public Enum ImportMode
        MenuItems
        CLosingStock
    End Enum
    ''' <summary>
    ''' New ImportMode() is the enum's zero value, MenuItems, so the closing-stock steps run only
    ''' when a caller sets CLosingStock.
    ''' </summary>
    Public Property SelectedImport_Mode As New ImportMode()
    ''' <summary>
    ''' Builds the empty, all-string schema that the grid shows before a file is opened.
    ''' Import_To_Grid discards this DataSet, so the import reads its columns (groupname, ItemID,
    ''' SizeName, the price columns) from the loaded sheet, not from here.
    ''' </summary>
    Public Sub generate_dataset()
        Try
            dst_items = New DataSet
            dst_items.Tables.Add("items")
            dst_items.Tables("items").Columns.Add("itemid", GetType(String))
            dst_items.Tables("items").Columns.Add("ItemenName", GetType(String))
            dst_items.Tables("items").Columns.Add("ItemarName", GetType(String))
            dst_items.Tables("items").Columns.Add("group", GetType(String))
            dst_items.Tables("items").Columns.Add("size", GetType(String))
            dst_items.Tables("items").Columns.Add("price", GetType(String))
            dst_items.Tables("items").Columns.Add("Status", GetType(String))

            dst_items.AcceptChanges()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Replaces dst_items with the file's contents and binds the grid to its items table, which
    ''' Button1_Click later imports. The text branch returns the loaded table; the workbook branch
    ''' returns dtexcel, a separate new table, so the data is reached through dst_items.
    ''' </summary>
    Function Import_To_Grid(ByVal FilePath As String, ByVal Extension As String, ByVal isHDR As String) As DataTable
        ' frm_export_item_master writes the sheet as tab-separated text, which Jet does not open (nor
        ' Mono, which has no OleDb): a file that is no binary workbook nor .xlsx is read as that text.
        Dim xlsx As Boolean = Path.GetExtension(FilePath).ToLower() = ".xlsx"
        ' xlsx is decided by extension alone; any other file is opened as a binary workbook only
        ' when its first four bytes equal this signature. A file shorter than four bytes fails the
        ' comparison and takes the text branch.
        If Not xlsx AndAlso Not File.ReadAllBytes(FilePath).Take(4).SequenceEqual(New Byte() {&HD0, &HCF, &H11, &HE0}) Then
            Dim lines = File.ReadAllLines(FilePath)
            dst_items = New DataSet
            dst_items.Tables.Add("items")
            ' The first line supplies the column names, all typed String. An empty file has no
            ' lines(0) and throws, which Button10_Click shows in a message box.
            For Each header In lines(0).Split(vbTab) : dst_items.Tables("items").Columns.Add(header) : Next
            ' Each later line fills one row in column order. A line with more tab fields than
            ' headers makes Rows.Add throw; one with fewer leaves the trailing cells null. A blank
            ' line still adds a row whose first cell is an empty string.
            For Each line In lines.Skip(1) : dst_items.Tables("items").Rows.Add(line.Split(vbTab)) : Next
            DataGridView1.DataSource = dst_items
            DataGridView1.DataMember = "items"
            Return dst_items.Tables("items")
        End If
        Dim conStr As String
        ' Jet with Excel 8.0 opens only workbooks in the 97-2003 format; an .xlsx workbook is opened
        ' by ACE with Excel 12.0 Xml. Both treat the first row as headers, which become the column
        ' names used below.
        conStr = "provider=Microsoft.Jet.OLEDB.4.0;Data Source='" &
  FilePath & "';Extended Properties=Excel 8.0;"
        If xlsx Then conStr = "provider=Microsoft.ACE.OLEDB.12.0;Data Source='" & FilePath & "';Extended Properties=""Excel 12.0 Xml"";"
        Dim Connection As OleDbConnection = New OleDbConnection(conStr)
        Dim dtexcel As New DataTable()
        ' Only the sheet named Sheet1 is read; a workbook whose data sits on another sheet fails
        ' when Fill runs.
        Dim oleAdp As OleDbDataAdapter = New OleDbDataAdapter("select * from [Sheet1$]", Connection)
        ' Fill would name its table Table; the mapping renames it items, the name used by the grid
        ' binding and by Button1_Click.
        oleAdp.TableMappings.Add("Table", "items")
        dst_items = New DataSet
        ' Fill opens the closed connection itself and closes it again when finished.
        oleAdp.Fill(dst_items)

        DataGridView1.DataSource = dst_items
        DataGridView1.DataMember = "items"

        Connection.Close()
        Return dtexcel
    End Function

    ''' <summary>
    ''' Writes the embedded resource My.Resources.Grapes_Menu_Items byte for byte to the chosen
    ''' path; FileMode.Create overwrites any existing file there.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button16.Click
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim ms As New System.IO.MemoryStream(My.Resources.Grapes_Menu_Items)
            Dim fs As New System.IO.FileStream(SaveFileDialog1.FileName,
                          System.IO.FileMode.Create)
            ms.WriteTo(fs)
            ms.Close()
            fs.Close()
        End If
    End Sub

    ''' <summary>
    ''' The grid starts bound to the empty schema from generate_dataset, so its column headers show
    ''' before any file is loaded.
    ''' </summary>
    Private Sub frm_imports_items_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        generate_dataset()
        DataGridView1.DataSource = dst_items
        DataGridView1.DataMember = "items"
    End Sub

    Private Sub Button10_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button10.Click
        Try
            ' The filter only limits what the dialog lists; Import_To_Grid picks its reader from
            ' the extension and the leading bytes, not from this list.
            OpenFileDialog1.Filter = "All Excel Files|*.xlsx;*.xlsm;*.xlsb;*.xltx;*.xltm;*.xls;*.xlt;*.xls;*.xml;*.xml;*.xlam;*.xla;*.xlw;*.xlr"
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Read errors, such as a missing OleDb provider, a workbook without Sheet1 or a
                ' text line with too many fields, end up in the message box below.
                Import_To_Grid(OpenFileDialog1.FileName, "", "")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub closebutton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles closebutton.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Only "Y", "y" and "yes" give True. Every other string, including unlisted ones such as
    ''' "true", gives False, and the explicit False cases return what Case Else returns.
    ''' </summary>
    Function get_boolean_value(ByVal vl As String) As Boolean
        Select Case vl
            Case "Y"
                Return True
            Case "y"
                Return True
            Case "yes"
                Return True
            Case "n"
                Return False
            Case "false"
                Return False
            Case "no"
                Return False
            Case Else
                Return False

        End Select
    End Function
    ''' <summary>
    ''' Removes every single and double quote and leaves all other characters: Chef's "Special"
    ''' becomes Chefs Special. A Nothing argument throws on the first Replace.
    ''' </summary>
    Public Function Filter_String(ByVal vl As String) As String
        vl = vl.Replace("'", "")
        vl = vl.Replace(Chr(34), "")
        Return vl
    End Function

    ''' <summary>
    ''' Collects, in table order, every column whose name contains price in any letter case, e.g.
    ''' SizePrice and TablesPrice but not Cost. If that throws, the message is shown and the
    ''' function ends without a Return, so it yields Nothing.
    ''' </summary>
    Function Get_Prices_Columns(ByVal dt As DataTable) As List(Of DataColumn)
        Try
            Dim ls As List(Of DataColumn) = New List(Of DataColumn)
            For Each ndc As DataColumn In dt.Columns
                If ndc.ColumnName.ToLower.Contains("price") Then
                    ls.Add(ndc)
                End If
            Next
            Return ls
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Doc_ID, doc_date and Selected_Inventory_master_id are read only by the closing-stock step.
    ''' doc_date goes through CDate, so it must parse as a date in the current culture.
    ''' </summary>
    Public Property Doc_ID As String
    Public Property doc_date As String
    Public Property Selected_Inventory_master_id As Integer
    ''' <summary>
    ''' myTrans holds the current transaction: first the price-list one, then each row's in turn.
    ''' The outer Catch and the Finally dispose whatever it last held.
    ''' </summary>
    Dim myTrans As SqlClient.SqlTransaction
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click

        ' The first Pos_Groups row's Value becomes the parent for groups written below; with no
        ' row, pos_group_id keeps the Integer default 0.
        Dim pos_group_parameter As DataRow() = get_parameter(BranchParameters.Pos_Groups, False)
        Dim pos_group_id As Integer
        If pos_group_parameter.Length > 0 Then
            pos_group_id = pos_group_parameter(0).Item("Value")
        End If
        ' group_id is a String shared by all rows and starts as Nothing; a row without a group
        ' name keeps the value the previous row left in it.
        Dim group_id As String = Nothing
        Dim conn As SqlClient.SqlConnection = Get_Connection()
        Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim Barcode_Master_id As Integer
        cmd = conn.CreateCommand
        Dim item_master_id As Integer
        Try
            ProgressBar1.Value = 0
            ProgressBar1.Maximum = dst_items.Tables("items").Rows.Count
            ' BeginTransaction needs the connection from Get_Connection to be open already. This
            ' first transaction covers only the price-list set-up.
            Me.myTrans = conn.BeginTransaction()
            cmd.Connection = conn

            ' Each price column is resolved once to a price list id, stored in the column's
            ' Caption, so every row's price loop can read it without another lookup.
            Dim price_columns As List(Of DataColumn) = Get_Prices_Columns(dst_items.Tables("items"))
            Try
                cmd = conn.CreateCommand()
                cmd.Transaction = myTrans
                cmd.Parameters.Clear()
                For Each pc As DataColumn In price_columns
                    ' SizePrice maps to price list 1 and needs no lookup.
                    If pc.ColumnName = "SizePrice" Then
                        pc.Caption = 1
                    Else
                        ' The batch looks for a price list whose English name equals the column
                        ' name, e.g. TakeawayPrice, and creates one when none exists.
                        Dim curren_sql As String = "set @selected_id= (select top(1) price_list_master_id from inv_price_list_master where price_list_master_en_name=@price_list_master_en_name) ;"
                        ' This also deletes price lists named TABLES, keeping one only if its id
                        ' is 2 and list 2 has a nonzero sales price; it runs once per
                        ' non-SizePrice column.
                        curren_sql &= "delete from inv_price_list_master where inv_price_list_master.price_list_master_en_name=N'TABLES' and price_list_master_id not in (select price_list_master_id from inv_item_price_list where price_list_master_id=2 and sales_price<>0 );"
                        ' A new id is the current maximum plus one: with lists 1 to 3 present, a
                        ' new column gets 4. Either way @selected_id returns through the output
                        ' parameter.
                        curren_sql &= " declare @max_id int ;set @max_id = (select max(price_list_master_id) from inv_price_list_master)+1;"
                        curren_sql &= " if @selected_id is null "
                        curren_sql &= " begin "
                        curren_sql &= " insert into inv_price_list_master (price_list_master_id,price_list_type_id, price_list_master_en_name, price_list_master_ar_name, price_list_master_descr, active) values (@max_id,1,@price_list_master_en_name,@price_list_master_en_name,@price_list_master_en_name,1); "
                        curren_sql &= " set @selected_id=@max_id;"
                        curren_sql &= " end "
                        cmd.Parameters.Clear()
                        cmd.CommandText = curren_sql
                        cmd.CommandType = CommandType.Text
                        cmd.Parameters.Add("@selected_id", SqlDbType.Int).Direction = ParameterDirection.Output
                        cmd.Parameters.Add("@price_list_master_en_name", pc.ColumnName)
                        cmd.ExecuteNonQuery()
                        ' Caption is a String, so the id is kept as text, e.g. "4", and converted
                        ' back when passed as @price_list_master_id.
                        pc.Caption = cmd.Parameters("@selected_id").Value
                    End If


                Next
                myTrans.Commit()
            Catch ex As Exception
                ' The price lists set up so far are rolled back, so that each row can begin its own
                ' transaction.
                myTrans.Dispose()
                ' The row loop still runs after this message. Columns not yet resolved keep their
                ' default Caption, the column name, which is then sent as @price_list_master_id.
                MsgBox(ex.Message)
            End Try

            ' Each sheet row becomes either one committed transaction or one error status; a
            ' failing row does not stop the rows after it.
            For Each dtR As DataRow In dst_items.Tables("items").Rows
                Try
                    ' The bar advances once per sheet row, failed rows included, up to the row
                    ' count set as Maximum.
                    ProgressBar1.Value += 1
                    ' DoEvents lets the progress bar repaint, because the whole import runs on the
                    ' UI thread.
                    Application.DoEvents()
                    ' Each row runs in its own transaction, so a failure part way through the row
                    ' undoes its deletes with the rest of it.
                    myTrans = conn.BeginTransaction()
                    ' A SqlCommand on a connection with a pending local transaction must carry
                    ' that transaction; this covers rows with no group name, which keep using the
                    ' earlier command.
                    cmd.Transaction = myTrans
                    ' Rows with a group name have their group looked up or created and group_id
                    ' set to its specifications_id; other rows skip this block.
                    If IsNull(dtR.Item("groupname"), "") <> "" Then
                        group_id = 0
                        cmd = conn.CreateCommand()
                        cmd.Transaction = myTrans
                        cmd.Parameters.Clear()
                        If (dst_items.Tables("items").Columns.Contains("group_id")) Then
                            group_id = IsNull(dtR.Item("group_id"), 0)
                        End If

                        cmd.CommandText = "select * from inv_specifications_master where specifications_en_name=@specifications_en_name"
                        cmd.CommandType = CommandType.Text
                        cmd.Parameters.Add("@specifications_en_name", dtR.Item("groupname"))
                        Dim dtr2 As SqlClient.SqlDataReader
                        dtr2 = cmd.ExecuteReader()
                        If dtr2.HasRows Then
                            dtr2.Read()
                            ' An existing group of that English name passes its id to the
                            ' procedure below; an unknown name passes 0.
                            group_id = IsNull(dtr2.Item("specifications_id"), Nothing)
                        Else
                            group_id = 0
                        End If
                        dtr2.Close()
                        cmd.Parameters.Clear()
                        cmd.CommandText = "update_inv_specifications_master"
                        cmd.CommandType = CommandType.StoredProcedure
                        cmd.Parameters.Add("@specifications_id", IsNull(group_id, 0))
                        ' IsNothing on an Integer is never true, so the parent id is always
                        ' pos_group_id, 0 when no Pos_Groups parameter was found.
                        If IsNothing(pos_group_id) Then
                            cmd.Parameters.Add("@specifications_parent_id", 0)
                        Else
                            cmd.Parameters.Add("@specifications_parent_id", pos_group_id)
                        End If
                        cmd.Parameters.Add("@specifications_en_name", dtR.Item("groupname"))
                        cmd.Parameters.Add("@specifications_ar_name", dtR.Item("groupname"))
                        cmd.Parameters.Add("@active", 1)
                        cmd.Parameters.Add("@specifications_description", dtR.Item("groupname"))
                        cmd.Parameters.Add("@sort", 1)
                        cmd.ExecuteNonQuery()
                        cmd.Parameters.Clear()
                        ' The id is read back by name after the procedure, which covers a group it
                        ' has just created; if still no row matches, Rows(0) throws and the row is
                        ' rolled back with that message.
                        cmd.CommandText = "select specifications_id from inv_specifications_master where specifications_en_name=@specifications_en_name"
                        cmd.CommandType = CommandType.Text
                        cmd.Parameters.Add("@specifications_en_name", dtR.Item("groupname"))
                        Dim dtt As New DataTable
                        dtt.Load(cmd.ExecuteReader)
                        group_id = dtt.Rows(0).Item(0)

                    End If

                    cmd.Parameters.Clear()
                    ' ItemID is converted to an Integer here, so a non-numeric or empty ItemID
                    ' fails the row.
                    item_master_id = dtR.Item("ItemID")
                    cmd.CommandType = CommandType.StoredProcedure
                    cmd.CommandText = "update_inv_item_master"
                    ' The id goes in and comes back out; whatever the procedure returns replaces
                    ' item_master_id for every later statement of this row.
                    cmd.Parameters.Add("@item_master_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
                    cmd.Parameters("@item_master_id").Value = item_master_id
                    cmd.Parameters.Add("@item_master_en_name", dtR.Item("ItemenName"))
                    cmd.Parameters.Add("@item_master_ar_name", dtR.Item("ItemarName"))
                    cmd.Parameters.Add("@unit_master_id", 1)
                    cmd.Parameters.Add("@inv_allocation_cost_method_id", 1)
                    cmd.Parameters.Add("@active", 1)
                    cmd.Parameters.Add("@on_hand_qty", 1)
                    cmd.Parameters.Add("@item_code", "")
                    cmd.ExecuteNonQuery()
                    item_master_id = cmd.Parameters("@item_master_id").Value
                    cmd.Parameters.Clear()
                    cmd.CommandType = CommandType.Text
                    ' Clears the item's prices, marks it available on all seven weekdays, sets
                    ' modifire_group_id to 0 and stores the resolved group_id.
                    cmd.CommandText = "delete inv_item_price_list Where item_master_id=@item_master_id;UPDATE  INV_ITEM_MASTER SET Saturday=1,Sunday=1,Monday=1,Tuesday=1,Wednesday=1,Thursday=1,Friday=1,modifire_group_id=0,group_id=@group_id  where  item_master_id=@item_master_id;"

                    cmd.Parameters.Add("@item_master_id", item_master_id)
                    cmd.Parameters.Add("@group_id", group_id)
                    cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()
                    cmd.CommandType = CommandType.Text
                    ' The item's barcodes and prices are cleared so the size loop rebuilds them
                    ' from the sheet; after this, the barcode count below finds a match only for a
                    ' SizeName repeated within item_list.
                    cmd.CommandText = "delete inv_barcode_master Where item_master_id=@item_master_id;delete inv_item_price_list Where item_master_id=@item_master_id;"
                    cmd.Parameters.Add("@item_master_id", item_master_id)
                    cmd.ExecuteNonQuery()


                    ' Every sheet row with this row's ItemID is one size of the item, compared as
                    ' text. An item spread over three rows is reprocessed once per row. Each pass
                    ' first deletes its barcodes and prices and then rebuilds all three sizes. A new
                    ' item (ItemID 0) gets a new id on each row, so its row alone is its size.
                    Dim item_list() As DataRow = If(CStr(dtR.Item("ItemID")) = "0", {dtR}, dst_items.Tables(0).Select("ItemID='" & dtR.Item("ItemID") & "'"))
                    For Each dr As DataRow In item_list
                        ' The barcode is the SizeName text, inserted only when this item does not
                        ' already have it.
                        Dim curren_sql As String = "declare @counter int ; set @counter = (select count(*) from inv_barcode_master where barcode=@barcode and item_master_id=@item_master_id ) ;"
                        curren_sql &= "if @counter = 0 begin "
                        ' A new barcode id is the table's maximum plus one, 1 when the table is
                        ' empty: with 41 as the highest id, the new barcode gets 42.
                        curren_sql &= " set @barcode_master_id = isnull((select max(barcode_master_id) from inv_barcode_master),0)+1;"
                        curren_sql &= " insert into inv_barcode_master (barcode_master_id, item_master_id, barcode, barcode_name, unit_master_id, factor, active) values (@barcode_master_id, @item_master_id, @barcode, @barcode, 1, 1, 1); end "
                        cmd.CommandText = curren_sql
                        cmd.Parameters.Clear()
                        cmd.CommandType = CommandType.Text
                        cmd.Parameters.Add("@item_master_id", item_master_id)
                        cmd.Parameters.Add("@barcode", dr.Item("SizeName"))
                        ' When no insert happens, the output parameter returns the value sent in,
                        ' so Barcode_Master_id keeps the previous size's id, which for a repeated
                        ' SizeName is that same barcode. It is declared outside the row loop and
                        ' starts at 0.
                        cmd.Parameters.Add("@barcode_master_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
                        cmd.Parameters("@barcode_master_id").Value = Barcode_Master_id
                        cmd.ExecuteNonQuery()
                        Barcode_Master_id = cmd.Parameters("@barcode_master_id").Value

                        ' One price entry per price column for this size: the price list id from
                        ' the column's Caption, with sales and net price both taken from the cell
                        ' value.
                        For Each dc As DataColumn In price_columns
                            cmd.Parameters.Clear()
                            cmd.CommandText = "update_inv_item_price_list"
                            cmd.CommandType = CommandType.StoredProcedure
                            cmd.Parameters.Add("@item_price_list_id", 0)
                            cmd.Parameters.Add("@item_master_id", item_master_id)
                            cmd.Parameters.Add("@price_list_master_id", dc.Caption)
                            cmd.Parameters.Add("@sales_price", dr.Item(dc.ColumnName))
                            cmd.Parameters.Add("@net_price", dr.Item(dc.ColumnName))
                            cmd.Parameters.Add("@max_discount", 0)
                            cmd.Parameters.Add("@barcode", dr.Item("SizeName"))
                            cmd.Parameters.Add("@factor", 1)
                            cmd.Parameters.Add("@unit_master_id", 1)
                            cmd.Parameters.Add("@barcode_master_id", Barcode_Master_id)
                            cmd.ExecuteNonQuery()
                        Next



                        ' Closing-stock mode also posts a count for each size row, using the
                        ' caller's Doc_ID, doc_date and Selected_Inventory_master_id.
                        If SelectedImport_Mode = ImportMode.CLosingStock Then
                            cmd.Parameters.Clear()
                            cmd.CommandType = CommandType.Text
                            curren_sql = "delete inventory_close_document  where item_master_id=" & item_master_id & " and  doc_id=@doc_id"
                            cmd.CommandText = curren_sql
                            cmd.Parameters.Add("@doc_id", Doc_ID)
                            cmd.ExecuteNonQuery()

                            curren_sql = ""
                            curren_sql &= " declare @old_qty decimal(18,2) ;"
                            curren_sql &= " declare @variant_qty decimal(18,2) ;"
                            curren_sql &= " declare @closed_qty decimal(18,2) ;"
                            ' closed_qty sums the CS postings already made for this item and store
                            ' in the document's period and year; it is read before this document's
                            ' own postings are deleted further on.
                            curren_sql &= " set @closed_qty = isnull((select sum(qty) from sc_tran where item_master_id=@item_master_id and inv_master_id=@inv_master_id and prd=@prd and year=@year and doc_type='CS'),0) "
                            ' If sc_qty has no row for the item and store, old_qty and with it
                            ' variant_qty are NULL.
                            curren_sql &= " set @old_qty =  (select isnull(qty,0) from sc_qty where item_master_id=@item_master_id and inv_master_id=@inv_master_id)-@closed_qty ;"
                            ' variant_qty is what must be posted to reach the counted qty: on hand
                            ' 10 with 2 already posted gives old_qty 8, and a count of 5 gives
                            ' variant_qty -3.
                            curren_sql &= " set @variant_qty = (@old_qty *-1) + @qty ;"
                            curren_sql &= "delete from sc_tran where item_master_id=" & item_master_id & " and  doc_ref=@doc_id and inv_master_id=" & Selected_Inventory_master_id
                            curren_sql &= "insert into inventory_close_document (doc_id, doc_date, branch_master_id, inventory_master_id, item_master_id, barcode_master_id, qty, unit_cost, total_cost,old_qty,variant_qty) values (@doc_id, @doc_date, @branch_master_id, @inv_master_id, @item_master_id, @barcode_master_id, @qty, @unit_cost, @total_cost,@old_qty,@variant_qty) ;"
                            curren_sql &= " exec update_sc_tran @doc_id,@doc_date,@doc_type,@year, @prd,@item_master_id,@inv_master_id,@branch_master_id,@variant_qty,0,@unit_cost"
                            cmd.Parameters.Clear()
                            cmd.CommandText = curren_sql
                            cmd.CommandType = CommandType.Text
                            cmd.Parameters.Add("@id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
                            cmd.Parameters("@id").Value = 0
                            cmd.Parameters.Add("@doc_date", doc_date)
                            cmd.Parameters.Add("@year", CDate(doc_date).Year)
                            ' @prd is the month as two digits, March giving "03", and @year is the
                            ' calendar year of doc_date.
                            cmd.Parameters.Add("@prd", Format(CDate(doc_date).Month, "00"))
                            cmd.Parameters.Add("@doc_type", "CS")
                            cmd.Parameters.Add("@doc_id", Doc_ID)
                            cmd.Parameters.Add("@item_master_id", item_master_id)
                            cmd.Parameters.Add("@barcode_master_id", Barcode_Master_id)
                            cmd.Parameters.Add("@inv_master_id", Selected_Inventory_master_id)
                            cmd.Parameters.Add("@qty", IsNull(dr.Item("qty"), 0))
                            cmd.Parameters.Add("@unit_cost", IsNull(dr.Item("unit_cost"), 0))
                            ' total_cost is unit_cost times qty: unit_cost 2.5 and qty 4 give 10.
                            cmd.Parameters.Add("@total_cost", IsNull(dr.Item("unit_cost"), 0) * IsNull(dr.Item("qty"), 0))
                            cmd.Parameters.Add("@branch_master_id", branch_master_id)
                            cmd.ExecuteNonQuery()
                        End If
                    Next

                    cmd.Parameters.Clear()
                    cmd.CommandType = CommandType.Text
                    ' The item's group links are replaced by one link to group_id; CInt of a
                    ' group_id still Nothing gives 0.
                    cmd.CommandText = "delete inv_item_master_specifications  where item_master_id=" & item_master_id
                    cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()
                    cmd.CommandType = CommandType.StoredProcedure
                    cmd.CommandText = "update_inv_item_master_specifications"
                    cmd.Parameters.Add("@item_master_specifications_id", 0)
                    cmd.Parameters.Add("@item_master_id", item_master_id)
                    cmd.Parameters.Add("@specifications_id", CInt(group_id))
                    cmd.ExecuteNonQuery()
                    myTrans.Commit()
                    ' The status is set only after the commit, so "Imported" means all of the
                    ' row's statements are stored. The status column is matched ignoring case; a
                    ' sheet without one makes this line and the one in the Catch throw, which ends
                    ' the import in the outer Catch.
                    dtR.Item("status") = "Imported"

                Catch ex As Exception
                    ' A row that failed is rolled back (disposing its uncommitted transaction)
                    ' and keeps the error as its status.
                    myTrans.Dispose()
                    dtR.Item("status") = ex.Message

                End Try
            Next

            ' Reached only when both phases have run through. ClearAllPools empties every
            ' SqlClient pool in the process, not only this connection's.
            If Not IsNothing(conn) Then
                If conn.State = ConnectionState.Open Then
                    conn.Close()
                    SqlConnection.ClearAllPools()
                End If
            End If
            conn.Dispose()
            cmd.Dispose()
            GC.Collect()
            MsgBox("Finished Import Process")
        Catch ex As Exception
            Try
                ' Disposing a transaction that was not committed rolls it back. There is none when
                ' Start fails before the first one begins.
                If Not IsNothing(myTrans) Then myTrans.Dispose()

                MsgBox(ex.Message)
                GC.Collect()
            Catch ex2 As SqlClient.SqlException
                If myTrans.Connection IsNot Nothing Then
                    Console.WriteLine("An exception of type " + ex2.GetType().ToString() +
                                      " was encountered while attempting to roll back the transaction.")
                End If
            End Try

            ' These lines go only to the console; the user sees only the message box above.
            Console.WriteLine("An exception of type " + ex.GetType().ToString() +
                              "was encountered while inserting the data.")
            Console.WriteLine("Neither record was written to database.")
        Finally
            ' Runs on both paths and disposes whichever transaction myTrans last held.
            If Not IsNothing(myTrans) Then
                myTrans.Dispose()
            End If
            GC.Collect()
        End Try
    End Sub
End Class
