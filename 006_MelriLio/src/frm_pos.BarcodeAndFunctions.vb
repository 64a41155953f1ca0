' Drives the point-of-sale form's barcode entry, function-button panel, line discounts and
' customer pole display. A scanned or typed barcode is looked up in the selected price list and
' resolved to one item, with a chooser when several rows match. The item is then added as an order
' line, repriced, totalled, selected in the grid and echoed to the pole display over a serial
' port. Load_Pos_Functions fills the function panel from the database, and a tapped button reaches
' Run_Function, which dispatches by function_id once the form is loaded. Line discounts become
' amounts per line, including modifier prices, before rows are repriced and the order total
' refreshed.
Imports System.IO.Ports
Imports System.Management

Imports System.ComponentModel
Imports System.Threading
Imports System.Data.SqlClient
Imports Ozeki.VoIP


Partial Public Class frm_pos
    Inherits MelriLio.myform

#If False Then ' repeat of frm_pos.CallerIdAndSetup.vb Customer_Info
    ''' <summary>
    ''' Sits inside #If False, so it is excluded from compilation and declares nothing here.
    ''' </summary>
    Structure Customer_Info
        Dim ID As String
        Dim Name As String
        Dim address_id As String
    End Structure
#End If


    ''' <summary>
    ''' Builds a fresh Rs232 on every call and replaces moRS232, so the port is reconfigured each
    ''' time rather than kept open between writes.
    ''' </summary>
    Public Sub openport(ByVal portno As Integer)
        moRS232 = New Rs232

        Try
            ' The settings are 9600 baud, 8 data bits, 1 stop bit, no parity and a 1500 timeout,
            ' and they are applied before Open.
            With moRS232

                ' Initialize the members.
                .Port = portno
                .BaudRate = 9600
                .DataBit = 8
                .StopBit = Rs232.DataStopBit.StopBit_1
                .Parity = Rs232.DataParity.Parity_None
                .Timeout = 1500
            End With

            moRS232.Open()  ' Open the port.
            ' DTR and RTS are both driven low once the port is open.
            moRS232.Dtr = False
            moRS232.Rts = False
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Right-pads text with spaces to 20 characters, for example "Tea" (3 characters) gets 17
    ''' spaces; text of 20 or more characters comes back unchanged, and a Nothing argument fails on
    ''' Length.
    ''' </summary>
    Public Function correct(ByVal pStr As String) As String
        Dim i As Integer
        Dim N As Integer

        Dim mstr As String = ""
        If pStr.Length < 20 Then
            N = 20 - pStr.Length
            For i = 1 To N
                mstr = mstr + " "
            Next i
            Return pStr + mstr
        Else
            Return pStr

        End If
    End Function
    ''' <summary>
    ''' Opens the port, writes, and closes it on each call; On Error Resume Next means a failed open
    ''' or write skips to the next statement instead of raising.
    ''' </summary>
    Public Sub print_to_pole(ByVal Item As String, ByVal price As String)
        On Error Resume Next
        If Not IsNothing(poledisplayNo) Then
            Call openport(poledisplayNo)

            ' Only a numeric price is reformatted with currency_format, for example "12.5" becomes
            ' Format(12.5D, currency_format); other text is sent as given.
            If IsNumeric(price) Then
                price = Format((CDec(price)), currency_format)
            End If
            ' Sends a form feed (Chr 12) before the item name, then CRLF, then the price, so name
            ' and price go out as two separate lines.
            moRS232.Write(Chr(12))

            moRS232.Write(Item)
            moRS232.Write(vbCrLf)

            moRS232.Write(price)

            moRS232.Close()

        End If

    End Sub
    Public Sub Expenses()
        Dim frm As New frm_pos_expenses
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The shift id, sales date and open drawer id are passed in before the dialog is shown
    ''' modally.
    ''' </summary>
    Public Sub Cash_Transactions()
        Dim frm As New frm_cash
        frm.pos_shift_id = pos_shift_id
        frm.shift_date = Sales_Date
        frm.open_drawer_master_id = open_drawer_master_id
        frm.ShowDialog()
    End Sub
    ''' <summary>
    ''' Looks the barcode up only in Selected_price_list; the result decides between adding
    ''' silently, asking the user to choose, or doing nothing.
    ''' </summary>
    Public Sub Add_Barcode(ByVal barcode As String)
        Try

            Dim barcode_cmd = "SELECT   dbo.inv_item_master.item_master_id, dbo.inv_item_master.item_master_en_name, dbo.inv_item_master.item_master_ar_name, dbo.inv_item_price_list.sales_price, dbo.inv_item_price_list.net_price, " & _
                     "                          dbo.inv_item_price_list.barcode, dbo.inv_item_price_list.factor, dbo.inv_item_price_list.avg_cost, dbo.inv_unit_master.unit_master_en_name, dbo.inv_unit_master.unit_master_ar_name, " & _
                     "                          dbo.inv_item_price_list.price_list_master_id, dbo.inv_item_price_list.unit_master_id,isnull(inv_item_price_list.avg_cost,0) as avg_cost ,isnull(vat_mode,0) as vat_mode,inv_item_master.modifire_group_id,isnull(inv_item_master.tax_group_id,0) as tax_group_id " & _
                     " FROM            dbo.inv_item_master INNER JOIN" & _
                     "                          dbo.inv_item_price_list ON dbo.inv_item_master.item_master_id = dbo.inv_item_price_list.item_master_id INNER JOIN" & _
                     "                          dbo.inv_unit_master ON dbo.inv_item_price_list.unit_master_id = dbo.inv_unit_master.unit_master_id  " & _
                     " where inv_item_price_list.barcode=@barcode and  inv_item_price_list.price_list_master_id=" & Selected_price_list


            Dim barcode_dataadapter As SqlDataAdapter
            Dim barcode_command As SqlCommand
            barcode_command = New SqlCommand(barcode_cmd, Connect)
            ' A Nothing barcode is sent as an empty string parameter.
            barcode_command.Parameters.AddWithValue("@barcode", If(barcode, ""))
            Dim ds As New DataSet
            barcode_dataadapter = New SqlDataAdapter(barcode_command)
            barcode_dataadapter.Fill(ds, "barcode")
            Dim row As DataRow = Nothing
            Select Case ds.Tables(0).Rows.Count
                ' No match exits without any message.
                Case 0
                    Exit Sub
                Case 1
                    row = ds.Tables(0).Rows(0)
                ' Several price-list rows share this barcode, so the item finder is set to
                ' exact-barcode mode on the same price list and the barcode is placed in its
                ' search box before its grid is read.
                Case Is > 1
                    Dim frm As New fnd_item_master
                    frm.Exactly_Barcode = True
                    frm.cmb_price_list.SelectedValue = Selected_price_list
                    frm.txt_find.Text = barcode
                    Select Case frm.DataGridView1.Rows.Count
                        Case 0
                            MsgBox("not find barcode!")
                            Exit Sub
                        ' A single row in the finder is taken without showing the dialog.
                        Case 1
                            frm.selected_record = frm.DataGridView1.Rows(0)

                        Case Else
                            ' A cancelled chooser jumps to the no label, which disposes the finder
                            ' and goes to cleanup without adding a line.
                            If frm.ShowDialog <> Windows.Forms.DialogResult.OK Then GoTo no

                    End Select
2:
                    If Not IsNothing(frm.selected_record) Then
                        ' Builds a new row from the finder's chosen grid cells; avg_cost,
                        ' vat_mode, modifire_group_id and tax_group_id are not copied, so the
                        ' IsNull defaults below are what those lines get.
                        row = ds.Tables(0).Rows.Add
                        row("item_master_id") = frm.selected_record.Cells("item_master_id").Value
                        row("barcode") = frm.selected_record.Cells("barcode").Value
                        row("factor") = frm.selected_record.Cells("factor").Value
                        row("item_master_en_name") = frm.selected_record.Cells("item_master_en_name").Value
                        row("item_master_ar_name") = frm.selected_record.Cells("item_master_ar_name").Value
                        row("net_price") = frm.selected_record.Cells("net_price").Value
                        row("unit_master_id") = frm.selected_record.Cells("unit_master_id").Value
                        row("unit_master_en_name") = frm.selected_record.Cells("unit_master_en_name").Value
                        row("unit_master_ar_name") = frm.selected_record.Cells("unit_master_ar_name").Value
                        row("price_list_master_id") = frm.selected_record.Cells("price_list_master_id").Value
                        GoTo ok
no:
                        frm.Dispose()
                        GoTo clean

ok:

                    End If

                    frm.Dispose()

                Case Else
                    MsgBox("not find barcode!")
                    Exit Sub
            End Select
            ' The new transaction id is generated first so the same id can be repriced and then
            ' selected after the line is added.
            Dim New_job_order_tran_id As Integer = generate_new_job_order_tran_id()

            ' Adds one unit of the item; net_price, avg_cost and vat_mode fall back to 0 and
            ' factor to 1 when null, and everything after this runs only when the add reports
            ' True.
            If ((add_pos_job_order_tran(New_job_order_tran_id, job_order_id, row("item_master_id"), 0, row("barcode"), _
          row("item_master_en_name"), row("item_master_ar_name"), 1 _
          , IsNull(row("net_price"), 0), 0, row("unit_master_id"), 1, 1, login_emp_id, row("unit_master_en_name"), _
        row("unit_master_ar_name"), row("price_list_master_id"), row("barcode"), IsNull(row("avg_cost"), 0), IsNull(row("vat_mode"), 0), row("modifire_group_id"), IsNull(row("factor"), 1), row("tax_group_id")) = True)) Then
                ' Priced as an item button's line: its VAT by the item's VAT mode and tax group.
                Update_Row_Prices(New_job_order_tran_id, 0)
                update_job_total()
                ' DataGridView.Sort orders by one column at a time, so the grid ends up ordered by
                ' job_order_tran_id.
                dg_order_details.Sort(dg_order_details.Columns("job_order_modifier_id"), System.ComponentModel.ListSortDirection.Ascending)
                dg_order_details.Sort(dg_order_details.Columns("job_order_tran_id"), System.ComponentModel.ListSortDirection.Ascending)
                select_grid_row(New_job_order_tran_id)
                ' Resets the quantity button to 1 for the next item.
                btn_qty.Text = 1
                print_to_pole(row.Item("item_master_en_name"), row.Item("net_price"))

clean:
                ' Disposal of the dataset, command and adapter sits inside the success branch and
                ' is also the target of the cancel path.
                ds.Dispose()

                barcode_command.Dispose()
                barcode_dataadapter.Dispose()

                row = Nothing
            End If


        Catch ex As Exception
            ' Any failure in lookup, chooser or line adding is shown as a message box and leaves
            ' the order unchanged from that point.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click
        ' The button and the Enter key both pass the current text box text; the text box is not
        ' cleared here.
        Add_Barcode(txt_barcode.Text)
    End Sub

    Private Sub txt_barcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_barcode.TextChanged

    End Sub

    Private Sub txt_barcode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_barcode.KeyDown
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                Add_Barcode(txt_barcode.Text)

        End Select
    End Sub

    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub flo_groups_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)

    End Sub


    Private Sub frm_pos_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
    End Sub

    Private Sub frm_pos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        ' Mirrors the form's title into the shift information label whenever the title changes.
        lbl_shift_info.Text = Me.Text

    End Sub

    Private Sub Button12_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_desktop.Click
        Display_Desktop()
    End Sub
    ''' <summary>
    ''' Loads the functions assigned to this pos_id, ordered by pos_function_master.sort, together
    ''' with the panel's column and row counts from sys_pos_master for the current branch.
    ''' </summary>
    Public Sub Load_Pos_Functions()
        Try

            ' The function grid size comes from sys_pos_master for this pos_id of this branch.
            Dim cmd_txt = "SELECT (select function_column_count from sys_pos_master where sys_pos_id='" & pos_id & "' and branch_master_id=@branch_master_id) as columncount,(select function_row_count from sys_pos_master where sys_pos_id='" & pos_id & "' and branch_master_id=@branch_master_id) as rowscounr,pos_functions.pos_id, pos_function_master.*  " &
                " FROM pos_function_master INNER JOIN" &
                         " pos_functions ON pos_function_master.function_id = pos_functions.function_id where pos_id=" & pos_id & ""
            cmd_txt = cmd_txt + "  order by pos_function_master.sort"
            Dim command As New SqlCommand(cmd_txt, Connect)
            command.Parameters.Add("@branch_master_id", branch_master_id)
            dst_functions = New DataSet
            Dim dataAdapter As New SqlDataAdapter(command)
            dataAdapter.Fill(dst_functions)
            ' Function 7 is collect; Allow_Collect is only ever set to True here, so once set it
            ' stays True even if a later load has no function 7.
            If dst_functions.Tables(0).Select("function_id=7").Length > 0 Then
                Allow_Collect = True
            End If

            If dst_functions.Tables(0).Rows.Count > 0 Then
                ' A null grid size falls back to 8 columns and 1 row; with no function rows at all
                ' the panel keeps its previous size.
                Usr_functions1.pos_function_button1.Column_Count = IsNull(dst_functions.Tables(0).Rows(0).Item("columncount"), 8)
                Usr_functions1.pos_function_button1.Row_Count = IsNull(dst_functions.Tables(0).Rows(0).Item("rowscounr"), 1)

            End If

            ' Language id 2 shows English function names; every other language id shows Arabic
            ' names.
            Select Case default_language_master_id
                Case 2
                    Usr_functions1.pos_function_button1.Set_DataSource(dst_functions, "function_en_name", Nothing, pos_function_button.Browsmode.Groups)

                Case Else
                    Usr_functions1.pos_function_button1.Set_DataSource(dst_functions, "function_ar_name", Nothing, pos_function_button.Browsmode.Groups)

            End Select


            dataAdapter.Dispose()
            command.Dispose()


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub Usr_functions1_Selected_Group(ByVal e As pos_function_button.Item) Handles Usr_functions1.Selected_Group
        Try
            ' A null item or item without data does nothing; otherwise its function_id is
            ' dispatched.
            If Not IsNothing(e) Then
                If IsNothing(e.Item_Data) Then
                    Exit Sub

                End If

                Call_Function(e.Item_Data("function_id"))
            End If

        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Public Sub Call_Function(ByVal function_id As Integer)
        Run_Function(function_id)
    End Sub
    Public Sub Run_Function(ByVal function_id As Integer)


        Try
            ' Functions are ignored until Is_loaded is set, so early clicks during form setup do
            ' nothing.
            If Not Is_loaded Then
                Exit Sub
            End If
            ' Ids not listed here fall through without any action; 7 and 20 both collect,
            ' differing only in the flag passed.
            Select Case function_id
                Case 1 'done
                    Done()
                Case 2 'find
                    Find_Order(0, 0)
                Case 3 'modifires
                    Modifires()

                Case 4 'receipt
                    Receipts()

                Case 5 'comment
                    Order_Comment()

                Case 6 'alias
                    Order_Alias()

                Case 7 'collect
                    Collect(False)

                Case 8 'open cash
                    Open_Cash()

                Case 9 'close bill
                    Close_Bill()

                Case 10 'call center
                    Call_Center()

                Case 11 'delevery
                    Delevery_Management()

                Case 12 'staff food
                    Staff_Food()

                Case 13 'credit customer
                    Credit_Customer()

                Case 14 'customer boxes
                    Cash_Drawer()

                Case 15 'menu
                    Menu()

                Case 16 'logout
                    Logout()
                Case 17 'expnses
                    Expenses()
                Case 18 'casg transactions
                    Cash_Transactions()

                Case 19
                    Close_Shift()

                Case 20
                    Collect(True)
                Case 21
                    Dim frm As New frm_daily_market
                    frm.ShowDialog()
                Case 22
                    Dim frm As New frm_print_sticker
                    frm.ShowDialog()

            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' The form closes right after the X-report dialog regardless of its result, and only then is
    ''' the main form's Button3_Click invoked.
    ''' </summary>
    Public Sub Close_Shift()
        Dim frm As New frm_close_xreport
        frm.ShowDialog()
        Me.Close()
        frm_new_main.Button3_Click(Me, New System.EventArgs)

    End Sub
    Private Sub Usr_menu1_Selected_Item(ByVal e As pos_menu_button.Item) Handles Usr_menu1.Selected_Item
        If Not IsNothing(e) Then
            ' A tapped menu item is passed to Add_trans as the selected item.
            Add_trans(e)
        End If
    End Sub

    Private Sub Usr_menu_groups_Selected_Item(ByVal e As pos_menu_button.Item) Handles Usr_menu_groups.Selected_Item
        If Not IsNothing(e) Then

            If Not IsNothing(e.Item_Data) Then
                ' The item page is reset to the first page before a new group is loaded; the
                ' no-data branch loads group 0 without that reset.
                Usr_menu1.Pos_menu_button1.Page_No = 0
                load_pos_group_items(e.Item_Data("specifications_id"), IsNull(e.Item_Data("menu_design"), Nothing))
            Else
                load_pos_group_items(0, Nothing)

            End If
        End If

    End Sub

    Private Sub dg_order_details_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg_order_details.SelectionChanged
    End Sub

    Private Sub btn_line_discount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_line_discount.Click
        If dg_order_details.Rows.Count > 0 Then

            ' The employee's Max_Discount privilege is read from the first returned row; null
            ' counts as 0, and 0 or less blocks discounting with a message.
            Dim max_disc As Decimal = IsNull(get_emp_privilage(Privilage_parameters.Max_Discount, Nothing)(0).Item("sys_privilage_value"), 0)
            If max_disc > 0 Then

                Dim frm As New frm_line_discount
                frm.lbl_permited_discount.Text = max_disc
                Dim row As DataGridViewRow = dg_order_details.SelectedRows(0)
                frm.Selected_amt = row.Cells("net_price").Value
                ' The dialog gets the pre-discount order total, for example net prices summing to
                ' 90 with line discounts of 10 give 100.
                Dim total_Amt As Double = IsNull(dst_job_order.Tables("tran").Compute("sum(net_price)", ""), 0)
                Dim total_disc_Amt As Double = IsNull(dst_job_order.Tables("tran").Compute("sum(line_discount)", ""), 0)
                frm.Total_Amt = total_Amt + total_disc_Amt
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' The entered percentage must be numeric and between 0 and 100 inclusive;
                    ' otherwise nothing is applied.
                    If IsNumeric(IsNull(frm.txt_disc_perc.Text, 0)) AndAlso frm.txt_disc_perc.Text >= 0 AndAlso frm.txt_disc_perc.Text <= 100 Then

                        ' The all option discounts every grid row; otherwise only the first
                        ' selected row is discounted, and the total is refreshed once afterwards.
                        If frm.rd_all.Checked Then

                            ' By index: under Mono a line's saved prices (AcceptChanges) rebuild the grid's rows.
                            For i = 0 To dg_order_details.Rows.Count - 1
                                Apply_Line_Discount(dg_order_details.Rows(i), frm.txt_disc_perc.Text)
                            Next
                        Else
                            Apply_Line_Discount(row, frm.txt_disc_perc.Text)

                        End If
                        update_job_total()
                    End If
                End If

            Else
                MsgBox("you do not have permition to give discount!")
            End If
        End If
    End Sub
    Public Sub Apply_Line_Discount(ByVal d As DataGridViewRow, ByVal disc_val As Double)
        Dim addon As Decimal
        ' Only type 1 lines whose Get_Promotion_Price returns the -1 passed in are discounted;
        ' other lines keep their current discount.
        If d.Cells("job_order_tran_type_id").Value = 1 AndAlso Get_Promotion_Price(d.Cells("item_master_id").Value, -1) = -1 Then
            ' The modifier rows of this line share its job_order_tran_id with a type other than 1;
            ' each takes the line's quantity and adds its unit price to the discount base.
            Dim ms_rows = dst_job_order.Tables("tran").Select("job_order_tran_id=" & d.Cells("job_order_tran_id").Value & " and job_order_tran_type_id<>1")
            For Each ms_row In ms_rows
                ms_row("modifiers_qty") = d.Cells("qty").Value
                addon += ms_row("unit_price")
            Next
            ' A line already marked old is relabelled discount, while a new line keeps its status.
            If d.Cells("status").Value = "old" Then d.Cells("status").Value = "discount"
            ' Discount amount is percent/100 × (unit price + modifier prices) × quantity, with
            ' null quantity as 1: 10% on 20 plus 5 of modifiers at qty 2 gives 0.1 × 25 × 2 = 5.
            d.Cells("line_discount").Value = ((disc_val / 100) * (d.Cells("unit_price").Value + addon)) * IsNull(d.Cells("qty").Value, 1)
            Update_Row_Prices(d.Cells("job_order_tran_id").Value, d.Cells("line_discount").Value, 0)
        End If

    End Sub
    ''' <summary>The order discount: the percentage taken off every line, as a line discount of all.</summary>
    Public Sub ApplyDiscountToAll(ByVal disc_val As Double)
        ' By index: under Mono a line's saved prices (AcceptChanges) rebuild the grid's rows.
        For i = 0 To dg_order_details.Rows.Count - 1
            ' Each row passes the same type and promotion check, so promoted items and modifier
            ' rows are left as they are.
            Apply_Line_Discount(dg_order_details.Rows(i), disc_val)
        Next
    End Sub

    Private Sub lbl_caller_id_status_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_caller_id_status.Click
        ' Caller_ID is called with an empty number before the call window is offered.
        Caller_ID("")
        ' The call window opens only when the main form's call-centre line reports successful
        ' registration, and it is shown modeless with an empty number.
        If frm_new_main.Call_centre1.phoneLineInformation = RegState.RegistrationSucceeded Then

            Try


                Dim frm As New frm_call
                frm.TextBox1.Text = ""
                frm.Show()


            Catch ex As Exception
                MsgBox(ex)
            End Try
        End If

    End Sub
    Private Sub dg_order_details_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg_order_details.Click
        ' Clicking the order grid reloads the modifiers panel with False passed to Load_Modifiers.
        Load_Modifiers(False)

    End Sub

    Private Sub Usr_functions1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Usr_functions1.Load

    End Sub

    Private Sub frm_pos_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown

    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs)

    End Sub

    Private Sub btn_vat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_vat.Click

    End Sub
End Class
