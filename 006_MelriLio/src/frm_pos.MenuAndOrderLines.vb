' Builds the point-of-sale menu and keeps the order lines of the open job order. Menu groups load
' according to branch_menu_type. The items of a group come from a three-query SQL batch that fills
' the items, photo and pricelist tables of items_dst, which the item button grid then shows. Order
' lines are rows of the "tran" table in dst_job_order: a main line has job_order_tran_type_id 1,
' and its modifiers share its job_order_tran_id. Adding modifiers, changing quantity or repricing
' recomputes net_price and vat_amt on the main row, then calls update_job_total.
Imports System.Xml.Serialization
Imports System.Data.SqlClient
Imports System.IO
Imports System.ServiceProcess
Partial Public Class frm_pos
    Inherits MelriLio.myform

#Region " Database Connection "


    ''' <summary>
    ''' Does nothing until Is_loaded is set. Menu type 1 pages the stored group dataset itself,
    ''' while types 2 and 3 hand off to their own loaders. Any other value leaves the menu as it is,
    ''' and errors only show a message box.
    ''' </summary>
    Public Function load_pos_groups()
        Try
            If Is_loaded = False Then Exit Function
            Select Case branch_menu_type
                Case 1
                    If IsNothing(dst_selected_group) = False Then
                        dst_selected_group.Clear()
                    End If
                    ' DataSet.Copy gives an independent dataset, so filltree's writes to the "id"
                    ' column never touch group_dst.
                    dst_selected_group = group_dst.Copy()
                    filltree(dst_selected_group)
                Case 2
                    load_group_menu()
                Case 3
                    load_price_list_Menu()
            End Select
        Catch ex As Exception
            MsgBox(GetExceptionInfo(ex), MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function
    Public Function Get_Group_items() As String
        Dim q As String = ""
        ' Weekday and WeekdayName both use Saturday as the first day, so the number maps back to
        ' the sales date's own day name; the two settings must stay equal. The name is spliced in
        ' as a column of inv_item_master, so only items flagged 1 for that day are offered.
        Dim day_name As String = WeekdayName(Weekday(CDate(Sales_Date), FirstDayOfWeek.Saturday), False, FirstDayOfWeek.Saturday)
        ' Keeps items of the group that have a price in the selected price list.
        ' isnull(@price_list_master_id, price_list_master_id) turns a null parameter into a match
        ' on any price list. img is a null image column filled later.
        q = q & "SELECT   ISNULL(inv_item_master.tax_group_id,0) AS tax_group_id, convert(image,NUll)  as img, inv_item_master.item_master_en_name, inv_item_master.item_master_ar_name, inv_unit_master.unit_master_en_name ,                        inv_unit_master.unit_master_ar_name , inv_item_master.item_master_id, inv_item_master.unit_master_id,isnull(vat_mode,0) as vat_mode,inv_item_master.modifire_group_id FROM         inv_item_master INNER JOIN                       inv_unit_master ON inv_item_master.unit_master_id = inv_unit_master.unit_master_id  where inv_item_master.item_master_id in (select item_master_id from inv_item_master_specifications where specifications_id IN (@specifications_id)) and inv_item_master.item_master_id in (select item_master_id from inv_item_price_list  where price_list_master_id=isnull(@price_list_master_id,price_list_master_id)) and inv_item_master." & day_name & "=1;  "
        ' Photos are filtered by group only, not by weekday or price list.
        q &= "select * from inv_item_master_photos where item_master_id in (select item_master_id from inv_item_master_specifications where specifications_id IN (@specifications_id));"
        ' Each price row carries its barcode factor and name, plus the average cost on hand for
        ' the default inventory and this branch, or 0 when no on-hand row exists.
        q &= "SELECT     inv_item_price_list.item_price_list_id, inv_item_price_list.item_master_id, inv_item_price_list.barcode_master_id, inv_item_price_list.price_list_master_id,                        inv_item_price_list.sales_price, inv_item_price_list.net_price, inv_item_price_list.buy_price, inv_item_price_list.max_discount, inv_item_price_list.item_cost_list_id,                        inv_item_price_list.active, inv_item_price_list.createdate, inv_item_price_list.barcode,  ISNULL((select top(1) avg_cost from inv_item_on_hand where  inv_item_on_hand.item_master_id=inv_item_price_list.item_master_id and inv_item_on_hand.barcode_master_id=inv_item_price_list.barcode_master_id and inv_item_on_hand.inventory_master_id=@inventory_master_id and inv_item_on_hand.branch_master_id=@branch_master_id ), 0) AS avg_cost, inv_barcode_master_1.factor,                        inv_barcode_master_1.barcode_name FROM         inv_item_price_list INNER JOIN                       inv_barcode_master AS inv_barcode_master_1 ON inv_item_price_list.barcode_master_id = inv_barcode_master_1.barcode_master_id AND                        inv_item_price_list.item_master_id = inv_barcode_master_1.item_master_id    WHERE (inv_item_price_list.item_master_id IN (SELECT item_master_id FROM inv_item_master_specifications WHERE(specifications_id IN (@specifications_id)))) and price_list_master_id=isnull(@price_list_master_id,price_list_master_id)    ;"
        Return q
    End Function
    Public Function load_pos_group_items(specifications_id As Integer, menu_design As String)
        Try
            Dim cmd_list As New SqlClient.SqlCommand(Get_Group_items(), Connect)
            cmd_list.CommandType = CommandType.Text
            cmd_list.Parameters.Add("@company_master_id", company_master_id)
            cmd_list.Parameters.Add("@branch_master_id", branch_master_id)
            cmd_list.Parameters.Add("@specifications_id", specifications_id)
            cmd_list.Parameters.Add("@inventory_master_id", code.Default_Inventory_master_id)
            cmd_list.Parameters.Add("@price_list_master_id", Selected_price_list)
            Dim da_list As New SqlClient.SqlDataAdapter(cmd_list)
            items_dst = New System.Data.DataSet
            ' Fill with one source name yields tables load_pos_menu, load_pos_menu1 and
            ' load_pos_menu2, one per SELECT, in batch order.
            da_list.Fill(items_dst, "load_pos_menu")
            cmd_list.Dispose()
            da_list.Dispose()

            ' These indexes follow the order of the three SELECTs in Get_Group_items; reordering
            ' the queries would mislabel the tables.
            items_dst.Tables(0).TableName = "items"
            items_dst.Tables(1).TableName = "photo"
            items_dst.Tables(2).TableName = "pricelist"


            ' Load_items binds the grid to the form's items_dst, the same object that was just
            ' filled.
            Load_items(items_dst, specifications_id, menu_design)

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function
    Private WithEvents btn_groups As System.Windows.Forms.Button
    ''' <summary>
    ''' Numbers the group rows into pages of nine by writing a page number into each row's "id"
    ''' column, so table 0 must have a writable "id" column. With 20 groups, rows 1 to 9 get page 1,
    ''' rows 10 to 18 page 2 and rows 19 to 20 page 3, and page_count ends at 3.
    ''' </summary>
    Public Function filltree(ByVal ds As DataSet)
        Dim _page_id As Integer = 1
        Dim no As Integer = 1
        For Each dd As System.Data.DataRow In ds.Tables(0).Rows

                If no = 9 Then
                    dd("id") = _page_id
                    no = 1
                    _page_id = _page_id + 1
                Else
                    dd("id") = _page_id
                    no = no + 1
                End If

        Next
        page_count = _page_id
        load_group(1)
    End Function
    Public Property dst_selected_group() As System.Data.DataSet
        Get
            Return _dst_selected_group
        End Get
        Set(ByVal value As System.Data.DataSet)
            _dst_selected_group = value
        End Set
    End Property
    ''' <summary>
    ''' Reads POS_Design_Settings for the grid size, so Set_POS_Design must run first. The group
    ''' button text comes from the Arabic or English name column, chosen by the default language.
    ''' </summary>
    Public Sub load_group(page_id As Integer)

        If IsNothing(dst_selected_group) = False Then
            Usr_menu_groups.Pos_menu_button1.Column_Count = POS_Design_Settings.Group_Columns
            Usr_menu_groups.Pos_menu_button1.Row_Count = POS_Design_Settings.Group_Rows
            If default_language_master_id = language_master.Arabic Then
                Usr_menu_groups.Pos_menu_button1.Set_DataSource(dst_selected_group, "specifications_ar_name", Color.WhiteSmoke, pos_menu_button.Browsmode.Groups, Nothing)
            Else
                Usr_menu_groups.Pos_menu_button1.Set_DataSource(dst_selected_group, "specifications_en_name", Color.WhiteSmoke, pos_menu_button.Browsmode.Groups, Nothing)
            End If
        End If

    End Sub

    Public Function fillchildnodes(ByVal parentcode As Integer, ByVal ds As DataSet, ByVal counter As Integer, ByVal pTreeNode As TreeNode, ByVal key As Integer) As Long

        Return Nothing

    End Function
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)

    End Sub
#End Region


    ''' <summary>
    ''' An empty array gives Nothing. On an error a message is shown and Nothing is returned,
    ''' because the function falls through. The outer Bitmap copies the decoded image, so the
    ''' returned picture no longer depends on the memory stream.
    ''' </summary>
    Public Function read_photo(b() As Byte) As System.Drawing.Image
        Try
            If IsDBNull(b) = False Then
                If b.Length > 0 Then
                    Dim bb As New IO.MemoryStream(b, True)
                    bb.Write(b, 0, b.Length)
                    bb.Position = 0
                    Return New System.Drawing.Bitmap(New System.Drawing.Bitmap(bb))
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
    ''' The item grid starts at 5 by 5. A menu design string is deserialized to override the size,
    ''' and any count of 0 or less falls back to 5.
    ''' </summary>
    Public Sub Load_items(dstitems As System.Data.DataSet, specifications_id As Integer, menu_design As String)
        Try
            Usr_menu1.Pos_menu_button1.Column_Count = 5
            Usr_menu1.Pos_menu_button1.Row_Count = 5
            If Not IsNothing(menu_design) Then
                Dim menu_cl = frm_menu_category.Deserilaize(menu_design)
                If menu_cl.ItemsColumnsCount <= 0 Then menu_cl.ItemsColumnsCount = 5
                If menu_cl.ItemsRowsCount <= 0 Then menu_cl.ItemsRowsCount = 5
                Usr_menu1.Pos_menu_button1.Column_Count = menu_cl.ItemsColumnsCount
                Usr_menu1.Pos_menu_button1.Row_Count = menu_cl.ItemsRowsCount
            End If

            If default_language_master_id = language_master.Arabic Then
                Usr_menu1.Pos_menu_button1.Set_DataSource(items_dst, "item_master_ar_name", Color.White, pos_menu_button.Browsmode.Items, menu_design)
            Else
                Usr_menu1.Pos_menu_button1.Set_DataSource(items_dst, "item_master_en_name", Color.White, pos_menu_button.Browsmode.Items, menu_design)
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    Public Property POS_Design_Settings() As cls_pos_design_settings
        Get
            Return _POS_Design_Settings
        End Get
        Set(ByVal value As cls_pos_design_settings)
            _POS_Design_Settings = value
        End Set
    End Property
    ''' <summary>
    ''' Reads the branch POS_Design parameter as XML and deserializes it into the settings. A null
    ''' value becomes empty text, which XmlSerializer rejects. Any failure falls back to a default
    ''' settings object, so POS_Design_Settings is never left unset after this call.
    ''' </summary>
    Public Sub Set_POS_Design()
        Try
            Dim dstr As String
            dstr = IsNull(get_parameter(BranchParameters.POS_Design, False)(0)("value"), "")

            Dim xs As XmlSerializer
            Dim reader As StringReader
            xs = New XmlSerializer(GetType(cls_pos_design_settings))
            reader = New StringReader(dstr)
            Me.POS_Design_Settings = DirectCast(xs.Deserialize(reader), cls_pos_design_settings)
            reader.Close()
            reader.Dispose()
        Catch ex As Exception
            Me.POS_Design_Settings = New cls_pos_design_settings
        End Try
    End Sub
    Private _frmwait As frm_pleasewait
    ''' <summary>
    ''' Returns one more than the largest job_order_tran_id in the tran table, counting nulls as 0.
    ''' Ids 1 and 3 give 4, and an empty table gives 1. Modifier rows reuse their parent's id, so
    ''' they never push the result past the main lines.
    ''' </summary>
    Public Function generate_new_job_order_tran_id() As Integer
        Dim r As Integer = 0
        For Each dd As System.Data.DataRow In dst_job_order.Tables("tran").Rows
            If IsNull(dd("job_order_tran_id"), 0) >= r Then
                r = IsNull(dd("job_order_tran_id"), 0)
            End If
        Next
        Return r + 1
    End Function
    ''' <summary>
    ''' A non-numeric barcode is appended to both item names. A zero price asks the cashier for one,
    ''' and cancelling returns False without adding a row. On success the row is filled from the
    ''' arguments and True is returned; an exception shows a message and returns False.
    ''' </summary>
    Public Function add_pos_job_order_tran(job_order_tran_id, job_order_id, item_master_id, barcode_master_id, barcode, item_master_en_name, item_master_ar_name, qty, unit_price, line_discount, unit_master_id, job_order_tran_type_id, job_order_tran_status_id, emp_id, unit_master_en_name, unit_master_ar_name, price_list_master_id, barcode_name, cost, vat_mode, modifire_group_id, factor, tax_group_id) As Boolean
        Try
            If Not IsNumeric(barcode) Then
                item_master_en_name = item_master_en_name & " " & barcode
                item_master_ar_name = item_master_ar_name & " " & barcode
            End If
            If unit_price = 0 Then
                Dim frm As New frm_qty
                frm.Label1.Text = "Enter Price"
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    unit_price = IsNull(frm.TextBox1.Text, 1)
                    frm.Dispose()
                Else
                    job_order_tran_id = 0
                    frm.Dispose()
                    Return False
                End If



            End If
            Dim dr As System.Data.DataRow
            dr = dst_job_order.Tables("tran").Rows.Add()
            dr("job_order_tran_id") = job_order_tran_id
            dr("job_order_id") = job_order_id
            dr("item_master_id") = item_master_id
            dr("barcode_master_id") = barcode_master_id
            dr("barcode") = barcode
            dr("barcode_name") = barcode_name
            dr("item_master_en_name") = item_master_en_name
            dr("item_master_ar_name") = item_master_ar_name
            dr("qty") = qty
            ' line_discount is given for each unit: unit_price is stored less it, and the line's
            ' discount and net_price take it off every unit. With qty 2, price 10 and discount 1,
            ' unit_price is 9, line_discount 2 and net_price 18.
            dr("unit_price") = unit_price - line_discount
            dr("line_discount") = line_discount * qty
            dr("unit_master_id") = unit_master_id
            dr("job_order_tran_type_id") = job_order_tran_type_id
            dr("job_order_tran_status_id") = job_order_tran_status_id
            dr("emp_id") = emp_id
            dr("unit_master_en_name") = unit_master_en_name
            dr("unit_master_ar_name") = unit_master_ar_name
            dr("price_list_master_id") = price_list_master_id
            dr("net_price") = qty * (unit_price - line_discount)
            dr("status") = "new"
            ' Branch and company are taken from the first row of the "order" table, so that row
            ' must exist. The drawer branch is the form's own branch.
            dr("branch_master_id") = dst_job_order.Tables("order").Rows(0)("branch_master_id")
            dr("company_master_id") = dst_job_order.Tables("order").Rows(0)("company_master_id")
            dr("drawer_branch_master_id") = branch_master_id
            dr("cost") = cost
            dr("vat_mode") = vat_mode
            dr("modifire_group_id") = modifire_group_id
            dr("factor") = factor
            dr("tax_group_id") = tax_group_id
            ' AcceptChanges leaves the row marked unchanged in the DataSet, so its newness is kept
            ' only in the "status" column.
            dst_job_order.AcceptChanges()
            Selected_Row = dg_order_details.Rows.Count - 1

            ' Clears the barcode box and refocuses it, ready for the next scan.
            txt_barcode.Text = ""
            txt_barcode.Focus()


            Return True
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function
    Public Sub Update_Tran_Vat(dr As System.Data.DataRow, vat_mode As Integer) ' only total here no Line Discount 
        dr("vat_amt") = 0
        ' tax_group_id is converted directly, so it must not be null. A group with no rows in
        ' Vat_Group_Details gives a VAT of 0.
        Dim _tax_group_id As Integer = dr("tax_group_id")
        Dim drg = code.Vat_Group_Details.Select("tax_group_id=" & _tax_group_id)
        dr("net_price") = dr("net_price")
        Dim _AFTER_DISCOUNT As Double = dr("net_price")
        Dim _VAT_AMT As Double = 0
        ' Both modes compound across the tax group's rates, so their order does not change the
        ' result. In mode 1, VAT is added on top: net 100 with rates 5% and 10% gives 5 then 10.5,
        ' so vat_amt is 15.5 and net_price 115.5. In mode 2, VAT is taken out of an inclusive
        ' price: net 115.5 divided by 1.05 and then 1.1 leaves 100, so vat_amt is 15.5 and
        ' net_price stays 115.5. Any other mode stores 0.
        Select Case vat_mode
            Case 1 'mode cal = ((net - post) * vat )/100 
                For Each ddt As DataRow In drg
                    _VAT_AMT = _VAT_AMT + (_AFTER_DISCOUNT * (ddt("percentage") / 100))
                    _AFTER_DISCOUNT = _AFTER_DISCOUNT + (_AFTER_DISCOUNT * (ddt("percentage") / 100))
                Next
                dr("net_price") = dr("net_price") + _VAT_AMT

            Case 2 'Vat mode cal  =  ((net - post) * vat )/100+ vat
                Dim _divide As Double
                For Each ddt As DataRow In drg
                    _divide = 1 + (ddt("percentage") / 100)
                    _VAT_AMT = _VAT_AMT + (_AFTER_DISCOUNT - (_AFTER_DISCOUNT / _divide))
                    _AFTER_DISCOUNT = _AFTER_DISCOUNT / _divide
                Next
            Case Else
                dr("vat_amt") = 0
        End Select
        dr("vat_amt") = _VAT_AMT


    End Sub
    ''' <summary>
    ''' A modifier is its own tran row that shares the parent's job_order_tran_id. Its names are
    ''' prefixed with pos_modifier_alt_name, and its quantity goes to modifiers_qty rather than qty.
    ''' It carries no VAT of its own; its unit_price is added into the parent's net_price.
    ''' </summary>
    Public Sub add_pos_job_order_modifier(job_order_modifier_id As String, job_order_tran_id As String, item_master_id As String, item_master_en_name As String, item_master_ar_name As String, qty As Decimal, unit_master_id As Integer, job_order_tran_type_id As Integer, job_order_tran_status_id As Integer, unit_master_en_name As String, unit_master_ar_name As String, cost As Decimal, unit_price As Decimal, pos_modifier_alt_name As String, drawer_branch_master_id As Integer, factor As Decimal, ByVal barcode_master_id As Object)
        Try
            Dim dr As System.Data.DataRow
            dr = dst_job_order.Tables("tran").Rows.Add()
            dr("job_order_modifier_id") = job_order_modifier_id
            dr("factor") = factor
            dr("job_order_tran_id") = job_order_tran_id
            ' job_order_id comes from the form's member, not from a parameter.
            dr("job_order_id") = job_order_id
            dr("item_master_id") = item_master_id
            dr("barcode_master_id") = barcode_master_id
            dr("item_master_en_name") = pos_modifier_alt_name & item_master_en_name
            dr("item_master_ar_name") = pos_modifier_alt_name & item_master_ar_name
            dr("modifiers_qty") = qty
            dr("unit_master_id") = unit_master_id
            dr("job_order_tran_type_id") = job_order_tran_type_id
            dr("job_order_tran_status_id") = job_order_tran_status_id
            dr("unit_master_en_name") = unit_master_en_name
            dr("unit_master_ar_name") = unit_master_ar_name
            dr("status") = "new"
            dr("cost") = cost
            dr("unit_price") = unit_price
            dr("pos_modifier_alt_name") = pos_modifier_alt_name
            dr("branch_master_id") = dst_job_order.Tables("order").Rows(0)("branch_master_id")
            dr("company_master_id") = dst_job_order.Tables("order").Rows(0)("company_master_id")
            dr("drawer_branch_master_id") = drawer_branch_master_id
            dr("vat_amt") = 0
            dst_job_order.AcceptChanges()

            ' Recomputes the parent total so the new modifier price is included, keeping the line's
            ' discount (a promotion line's unit price holds its promotion already, as in
            ' Apply_Line_Discount).
            Dim line As DataRow = dst_job_order.Tables("tran").Select("job_order_tran_id=" & job_order_tran_id & " and job_order_tran_type_id=1")(0)
            ' Passes no promotion price, so Update_Row_Prices adds the modifier prices to the unit
            ' price.
            Update_Row_Prices(job_order_tran_id, If(Get_Promotion_Price(line("item_master_id"), -1) = -1, IsNull(line("line_discount"), 0), 0.0), 0.0)


        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Rescales the line's VAT, discount and net from per-unit values, so the current qty must be
    ''' non-zero. Qty 2 with net 18 and VAT 2.7 gives 9 and 1.35 per unit; a new qty of 3 then gives
    ''' 27 and 4.05. The job total is refreshed and the line is reselected in the grid.
    ''' </summary>
    Public Sub Update_Row_Qty(job_order_tran_id As Integer, qty As Double, dd As DataRow)
        Dim tax_amt As Double = dd("vat_amt") / dd("qty")
        Dim Discount As Double = IsNull(dd("line_discount"), 0) / dd("qty")
        Dim net As Double = IsNull(dd("net_price"), 0) / dd("qty")
        dd("qty") = qty
        dd("vat_amt") = (qty * tax_amt)
        dd("line_discount") = (qty * Discount)
        dd("net_price") = (qty * net)
        ' The line's modifiers follow its quantity, as in Update_Row_Prices.
        For Each m As DataRow In dst_job_order.Tables("tran").Select("job_order_tran_id=" & job_order_tran_id & " and job_order_tran_type_id<>1")
            m("modifiers_qty") = qty
        Next
        dst_job_order.AcceptChanges()

        update_job_total()
        select_grid_row(job_order_tran_id)
    End Sub
    ''' <summary>
    ''' Modifier rows take the main line's qty, and their unit prices are summed as an addition to
    ''' each unit. Unit price 9, modifiers 1 and 2, qty 2 and discount_value 2 give a net_price of
    ''' (9+1+2)*2-2 = 22. VAT is then applied by the row's vat_mode, so mode 1 raises net_price
    ''' while mode 2 only splits out vat_amt.
    ''' </summary>
    Public Sub Update_Row_Prices(job_order_tran_id As Integer, discount_value As Double, Optional promotion_price As Double = 0.0)
        Dim dr As System.Data.DataRow
        Try
            ' Needs exactly one main row with this id; with none, indexing fails and the catch
            ' shows the message.
            dr = dst_job_order.Tables("tran").Select("job_order_tran_id=" & job_order_tran_id & " and job_order_tran_type_id=1")(0)
            Dim drows() As DataRow = dst_job_order.Tables("tran").Select("job_order_tran_id=" & job_order_tran_id & " and job_order_tran_type_id<>1")
            Dim modifier_price As Decimal
            For Each dd As DataRow In drows
                dd("modifiers_qty") = dr("qty")
                modifier_price = modifier_price + dd("unit_price")

            Next

            ' A non-zero promotion price is the promoted unit price: the line total is it times the
            ' qty, and the discount is ignored.
            If promotion_price <> 0.0 Then
                dr("net_price") = promotion_price * IsNull(dr("qty"), 1)
            Else
                dr("net_price") = ((dr("unit_price") + modifier_price) * IsNull(dr("qty"), 1)) - discount_value
            End If
            Update_Tran_Vat(dr, dr("vat_mode"))
            dst_job_order.AcceptChanges()


            update_job_total()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try

    End Sub
    Public Sub update_trans(job_order_tran_id As Integer)

    End Sub



    Public Property frmwait() As frm_pleasewait
        Get
            Return _frmwait
        End Get
        Set(ByVal value As frm_pleasewait)
            _frmwait = value
        End Set
    End Property
End Class
