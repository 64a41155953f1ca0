' Back office, purchasing and documents, behind the licence check (PosBehindLicence):
' each screen opened as frm_backoffice opens it, by the form_name of its sys_pages row from the POS
' assembly, filled and its buttons pressed; then the rows the documents leave in the database.
Imports MelriLio

''' <summary>
''' xUnit makes a new instance of this class for each test and disposes it afterwards, so every test
''' gets its own Pos and an empty Shown list. Nothing recorded or inserted by one test is seen
''' through these fields by the next.
''' </summary>
Public Class PurchasingTests
    Implements IDisposable

    Private ReadOnly Pos As New PosBehindLicence
    ' the text of each message box answered by Answer, in order
    Private ReadOnly Shown As New List(Of String)

    ''' <summary>The form of a Back Office page, made by name from the POS assembly (as frm_backoffice does) and shown.</summary>
    Private Function OpenPage(Of T As Form)(pageId As Integer) As T
        ' Only pages whose parent_page_id is 4 are found. An unknown page id gives an empty table,
        ' so Rows(0) throws there, before any form is made.
        Dim formName = CStr(Pos.Query("SELECT form_name FROM sys_pages WHERE page_id = @p0 AND parent_page_id = 4", pageId).Rows(0)(0))
        ' The program's assembly is found through frmsplash, and its simple name is used as the
        ' namespace prefix for the form_name read from sys_pages.
        Dim program = GetType(frmsplash).Assembly
        ' CreateInstance returns Nothing when no type has that full name. The cast then passes
        ' Nothing through, and f.Show() fails with a null reference instead of a clearer error.
        Dim f = DirectCast(program.CreateInstance(program.GetName().Name & "." & formName), Form)
        f.Show()
        ' Show returns at once because the form is modeless. DoEvents lets messages posted during
        ' showing, such as the Shown event, run before the test sets any control.
        Application.DoEvents()
        ' If the page's form_name maps to another form, this cast throws. So the type argument
        ' also checks that the page id belongs to the expected screen.
        Return DirectCast(f, T)
    End Function

    ''' <summary>Answers the program's next message boxes (frmmessage) in turn with these buttons (ok, yes, no), keeping their texts in Shown.</summary>
    Private Sub Answer(ParamArray buttons() As String)
        ' The buttons are used in the order the boxes are expected. For example, Answer("yes",
        ' "ok") clicks yes on the save confirmation and then ok on the success message.
        Dim queue As New Queue(Of String)(buttons)
        ' This is a WinForms timer, so it ticks on the UI thread. A modal box's own message loop
        ' keeps it running, which is how it can click inside a ShowDialog that the test's
        ' PerformClick is blocked on.
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                ' A box that was already clicked may still be visible while it
                                ' closes. Its Tag is set to "answered" so the next tick skips it
                                ' instead of answering it a second time.
                                Dim box = Application.OpenForms.OfType(Of frmmessage)().FirstOrDefault(Function(x) x.Visible AndAlso x.Tag Is Nothing)
                                If box Is Nothing Then Return
                                ' the box shows its buttons as it loads; a hidden button takes no click
                                Dim btn = box.Controls.Find(queue.Peek(), True).OfType(Of Button)().FirstOrDefault()
                                ' The box is left for a later tick, 100 ms on, until the wanted
                                ' button is shown and enabled.
                                If btn Is Nothing OrElse Not btn.CanSelect Then Return
                                box.Tag = "answered"
                                ' The message text is recorded before the click, because the click
                                ' can close the box. The order of Shown is the order the boxes
                                ' were answered, which the tests compare exactly.
                                Shown.Add(box.LinkLabel1.Text)
                                queue.Dequeue()
                                ' Once the last queued answer is used, the timer stops. A box
                                ' beyond the queued answers is not clicked by this call.
                                If queue.Count = 0 Then tm.Stop()
                                ' The click comes last, after the queue and Shown are updated. It
                                ' can close the box and let the caller's blocked PerformClick
                                ' return, which may then call Answer again for the next click.
                                btn.PerformClick()
                            End Sub
        ' Answer must be called before the click that brings up the box, because that click does
        ' not return until the box is answered.
        tm.Start()
    End Sub

    ''' <summary>Types text into a grid cell as a user does: the cell is edited and the edit ended (CellEndEdit runs).</summary>
    Private Shared Sub EditCell(grid As DataGridView, row As Integer, column As String, text As String)
        ' The cell must be current before BeginEdit, since BeginEdit edits only the current cell.
        grid.CurrentCell = grid.Rows(row).Cells(column)
        ' BeginEdit(True) selects the cell's existing text, so the typed text replaces it. If the
        ' cell cannot be edited, EditingControl stays Nothing and the next line throws.
        grid.BeginEdit(True)
        grid.EditingControl.Text = text
        ' EndEdit commits the value and raises CellEndEdit, where the documents compute their
        ' totals. The purchase order's 20 at 11.5 shows 230 only after this step.
        grid.EndEdit()
    End Sub

    ''' <summary>Answers the item picker the document opens: finds the item, gives the quantity, selects.</summary>
    Private Shared Sub PickItem(item As String, qty As String)
        ' The item picker differs between documents, so either of the two picker forms is
        ' answered.
        WhenOpen(Function(f) TypeOf f Is frm_select_item_modifier OrElse TypeOf f Is frm_add_item,
                 Sub(f)
                     Find(Of TextBox)(f, "txt_find").Text = item
                     Find(Of TextBox)(f, "txt_qty").Text = qty
                     ' Selecting both finds the item by the text in txt_find and gives the
                     ' quantity. That is why one PickItem call is needed before each btn_sub_add.
                     Find(Of Button)(f, "btn_select").PerformClick()
                 End Sub)
    End Sub

    ''' <summary>A warehouse of branch 1 and one item (Flour, barcode 6281, in the seeded unit 1) to put on documents.</summary>
    Private Sub StockItems()
        ' This is the first warehouse of branch 1, so the tests' cmb_warehouse.SelectedIndex = 0
        ' picks it, and its id is 1, as the on-hand queries expect.
        Pos.Query("INSERT INTO inventory_master (inventory_master_name, branch_master_id, company_master_id) VALUES (N'Main store', 1, 1)")
        ' The stock starts at 0, so every on-hand figure a test asserts comes only from the
        ' documents that test saves.
        Pos.Query("INSERT INTO inv_item_master (item_master_id, item_master_en_name, item_master_ar_name, unit_master_id, on_hand_qty, active) VALUES (7, N'Flour', N'طحين', 1, 0, 1)")
        ' With a factor of 1, a quantity picked in this barcode's unit counts as the same quantity
        ' of item 7.
        Pos.Query("INSERT INTO inv_barcode_master (barcode_master_id, item_master_id, barcode, unit_master_id, factor, active) VALUES (1, 7, N'6281', 1, 1, 1)")
    End Sub

    Private Function Supplier(name As String) As Integer
        ' @p0 is bound to both the English and the Arabic name. SCOPE_IDENTITY comes back as a
        ' decimal, hence CInt. No account_id is set, unlike the credit suppliers that the invoice
        ' tests insert with account_id 4.
        Return CInt(Pos.Query("INSERT INTO pu_supplier_master (supplier_name_en, supplier_name_ar, active) VALUES (@p0, @p0, 1); SELECT SCOPE_IDENTITY()", name).Rows(0)(0))
    End Function

    <Fact>
    Public Sub Supplier_is_saved_with_its_address_from_the_suppliers_page()
        ' Page 300 under parent 4 must open frm_pu_supplier_master, or the cast in OpenPage
        ' throws.
        Dim f = OpenPage(Of frm_pu_supplier_master)(300)
        f.txt_supplier_name.Text = "Gulf Flour Mills"
        f.txt_other_name.Text = "مطاحن الخليج"
        f.txt_cr.Text = "CR-7781"
        ' The address dialog opens from btn_sub_add below. Its handler is set up first so the
        ' dialog is filled and saved while that click is still running.
        WhenOpen(Function(d) TypeOf d Is frm_sys_address_master,
                 Sub(d)
                     Dim a = DirectCast(d, frm_sys_address_master)
                     a.txt_block.Text = "12"
                     a.txt_road.Text = "Harbour Road"
                     a.txt_phone.Text = "17001700"
                     a.btn_save_record.PerformClick()
                 End Sub)
        f.btn_sub_add.PerformClick()
        Answer("ok")
        f.btn_update_record.PerformClick()

        ' Exactly one box is shown. Any validation box before the success message would appear in
        ' this list.
        Assert.Equal({"item updated successfully"}, Shown)
        Dim row = Pos.Query("SELECT supplier_id, supplier_name_ar, cr_no, active, contact_kind_id FROM pu_supplier_master WHERE supplier_name_en = N'Gulf Flour Mills'").Rows.Cast(Of DataRow).Single()
        ' Skip(1) leaves out the generated supplier_id. Active is read back from a bit as "True",
        ' and contact_kind_id must come out as 1.
        Assert.Equal({"مطاحن الخليج", "CR-7781", "True", "1"}, row.ItemArray.Skip(1).Select(Function(v) v.ToString()).ToArray())
        ' After the save, the form holds the new supplier's id in supplier_id.
        Assert.Equal(CInt(row("supplier_id")), f.supplier_id)
        ' The address is keyed by objectid, the supplier id written as text, with address_type_id
        ' 2. Only one row may exist for this supplier.
        Assert.Equal({"2|12|Harbour Road|17001700"}, Pos.Query("SELECT address_type_id, block, road, phone FROM sys_address_master WHERE objectid = @p0", CStr(row("supplier_id"))).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray())
        ' After saving, the form reloads the address grid from the database, so the new road shows
        ' in the first row.
        Assert.Equal("Harbour Road", f.DataGridView1.Rows(0).Cells("road").Value)
    End Sub

    <Fact>
    Public Sub Supplier_address_with_empty_fields_opens_for_editing()
        Dim mills = Supplier("Gulf Flour Mills")
        ' Only block and road are given, so the address's other columns are empty when the dialog
        ' loads it.
        Pos.Query("INSERT INTO sys_address_master (address_id, objectid, address_type_id, block, road) VALUES (N'1', @p0, 2, N'12', N'Harbour Road')", CStr(mills))
        Dim f = OpenPage(Of frm_pu_supplier_master)(300)
        ' select_supplier loads the supplier and its addresses into the form, as a pick in Find
        ' would.
        f.select_supplier(mills)
        ' The edit button works on the selected grid row, so row 0 is selected first.
        f.DataGridView1.Rows(0).Selected = True
        Dim road As String = Nothing
        WhenOpen(Function(d) TypeOf d Is frm_sys_address_master,
                 Sub(d)
                     road = DirectCast(d, frm_sys_address_master).txt_road.Text
                     ' The dialog is cleared instead of saved, so the stored address stays as
                     ' inserted.
                     DirectCast(d, frm_sys_address_master).btn_clear_record.PerformClick()
                 End Sub)
        f.btn_sub_edit.PerformClick()
        ' The road shows that the dialog opened on the stored address, despite its empty fields.
        Assert.Equal("Harbour Road", road)
        f.Close()
    End Sub

    <Fact>
    Public Sub Supplier_saved_after_Clear_takes_no_account_of_the_supplier_shown_before()
        ' As the first row inserted, Mills payable gets account id 1, which the UPDATE below gives
        ' to the supplier.
        Pos.Query("INSERT INTO acc_chart_of_account (acc_code, acc_name, acc_ar_name, acc_type_id, acc_kind_master_id, company_master_id, active) VALUES (N'2100', N'Mills payable', N'دائن', 2, 2, 1, 1), (N'2200', N'Bakery payable', N'دائن', 2, 2, 1, 1)")
        ' Gulf Flour Mills on Mills payable, the second account listed (by name).
        Dim mills = Supplier("Gulf Flour Mills")
        Pos.Query("UPDATE pu_supplier_master SET account_id = 1 WHERE supplier_id = @p0", mills)
        Dim f = OpenPage(Of frm_pu_supplier_master)(300)
        ' Shown as Find shows the supplier picked.
        f.select_supplier(mills)
        ' Clear must reset everything shown from the previous supplier, including the account
        ' combo.
        f.btn_clear_record.PerformClick()
        f.txt_supplier_name.Text = "Harbour Bakery"
        Answer("ok")
        f.btn_update_record.PerformClick()

        Assert.Equal({"item updated successfully"}, Shown)
        ' ISNULL turns a missing account into "". A new supplier saved with Mills payable carried
        ' over from before Clear would show "1" here.
        Assert.Equal("", Pos.Query("SELECT ISNULL(CONVERT(nvarchar(10), account_id), N'') FROM pu_supplier_master WHERE supplier_name_en = N'Harbour Bakery'").Rows(0)(0))
        f.Close()
    End Sub

    <Fact>
    Public Sub Supplier_with_a_name_another_supplier_has_is_refused()
        Supplier("Gulf Flour Mills")
        Dim f = OpenPage(Of frm_pu_supplier_master)(300)
        f.txt_supplier_name.Text = "Gulf Flour Mills"
        Answer("ok")
        f.btn_update_record.PerformClick()

        ' The duplicate-name check runs before anything is written.
        Assert.Equal({"This name Gulf Flour Mills is already exist."}, Shown)
        ' The one row is the supplier inserted before the form was opened, so the refused save
        ' added nothing.
        Assert.Equal(1, Pos.Query("SELECT COUNT(*) FROM pu_supplier_master").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub Purchase_order_is_saved_under_the_branch_next_reference()
        StockItems()
        Dim f = OpenPage(Of frm_pu_po)(305)
        ' The branch picked here becomes the first part of the reference asserted below.
        f.cmb_branch_master.SelectedValue = 1
        f.txt_description.Text = "weekly flour"
        PickItem("Flour", "20")
        f.btn_sub_add.PerformClick()
        ' The line total is 20 × 11.5 = 230. It is computed in CellEndEdit, as the next line
        ' checks before saving.
        EditCell(f.dg_po_details, 0, "buy_price", "11.5")
        Assert.Equal(230D, CDec(f.txt_total_buy_price.Text))
        ' The save asks for confirmation and then reports success, so two answers are queued.
        Answer("yes", "ok")
        f.btn_update_record.PerformClick()

        Assert.Equal({"Are you sure you want to save ?", "Successfully Create New Purchase Order"}, Shown)
        ' Every reference in these tests has three parts: the branch, then the document type (4
        ' here, matching document_type_id), then 1 for the first document of its kind.
        Assert.Equal("1-4-1", f.txt_doc_ref.Text)
        Dim line = Pos.Query("SELECT h.document_type_id, h.status, h.doc_description, d.item_master_id, d.qty, d.buy_price FROM purchase_header h JOIN purchase_details d ON d.doc_id = h.doc_id WHERE h.doc_ref = N'1-4-1'").Rows.Cast(Of DataRow).Single()
        ' Take(4) covers type, status, description and item. The status of a saved, unposted order
        ' is "o".
        Assert.Equal({"4", "o", "weekly flour", "7"}, line.ItemArray.Take(4).Select(Function(v) v.ToString()).ToArray())
        Assert.Equal({20D, 11.5D}, {CDec(line("qty")), CDec(line("buy_price"))})
    End Sub

    <Fact>
    Public Sub Goods_received_raise_the_warehouse_stock_and_set_the_average_cost()
        StockItems()
        Dim supplier_id = Supplier("Gulf Flour Mills")
        Dim f = OpenPage(Of frm_pu_grn)(306)
        ' SelectedIndex 0 is Main store, the only warehouse StockItems made.
        f.cmb_warehouse.SelectedIndex = 0
        f.cmb_supplier.SelectedValue = supplier_id
        f.txt_supp_ref.Text = "INV-553"
        PickItem("Flour", "10")
        f.btn_sub_add.PerformClick()
        ' net_price is the line's total, not its unit price. 120 for 10 units gives the average
        ' cost of 12 asserted below.
        EditCell(f.dg_grn_details, 0, "net_price", "120")
        Answer("yes", "ok")
        f.btn_update_record.PerformClick()

        Assert.Equal({"Are you sure you want to save ?", "Successfully Create New Goods Reeceipt Note"}, Shown)
        Dim head = Pos.Query("SELECT doc_ref, supplier_id, supp_ref, total_buy_price FROM purchase_header WHERE document_type_id = 5").Rows.Cast(Of DataRow).Single()
        Assert.Equal({"1-5-1", CStr(supplier_id), "INV-553"}, head.ItemArray.Take(3).Select(Function(v) v.ToString()).ToArray())
        ' The header's total is the sum of the line totals, 120 for this single line.
        Assert.Equal(120D, CDec(head("total_buy_price")))
        Dim stock = Pos.Query("SELECT on_hand_qty, avg_cost FROM inv_item_on_hand WHERE item_master_id = 7 AND branch_master_id = 1").Rows.Cast(Of DataRow).Single()
        ' The stock is kept per item and branch in inv_item_on_hand: 10 on hand, and an average
        ' cost of 120 / 10 = 12.
        Assert.Equal({10D, 12D}, {CDec(stock("on_hand_qty")), CDec(stock("avg_cost"))})
        ' The item's total on hand in inv_item_master also rises to 10.
        Assert.Equal(10D, CDec(Pos.Query("SELECT on_hand_qty FROM inv_item_master WHERE item_master_id = 7").Rows(0)(0)))

        ' saved again, the same lines are counted once
        Answer("yes", "ok")
        ' The same note is saved again, without clearing the form.
        f.btn_update_record.PerformClick()
        ' The total stays 10 rather than 20, so a second save of the same note does not add its
        ' lines a second time.
        Assert.Equal(10D, CDec(Pos.Query("SELECT on_hand_qty FROM inv_item_master WHERE item_master_id = 7").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub Goods_received_note_needs_a_warehouse_for_items_and_a_supplier_to_save()
        StockItems()
        Dim f = OpenPage(Of frm_pu_grn)(306)
        ' With no warehouse selected, the add button refuses before the item picker opens. That is
        ' why no PickItem is set up for it.
        f.cmb_warehouse.SelectedIndex = -1
        Answer("ok")
        ' The first queued ok answers the warehouse warning.
        f.btn_sub_add.PerformClick()
        f.cmb_warehouse.SelectedIndex = 0
        Answer("ok")
        ' A warehouse is now set but no supplier is, so the save is refused with the second
        ' warning.
        f.btn_update_record.PerformClick()

        Assert.Equal({"Please select warehouse first!", "Please ,select supplier !"}, Shown)
        ' Neither refusal writes a header.
        Assert.Equal(0, Pos.Query("SELECT COUNT(*) FROM purchase_header").Rows(0)(0))
    End Sub

    ' The branch's account parameters a posted invoice reads: periodic inventory (4 = 1), cost of sales (11, none),
    ' inventory (12) and purchase (13) accounts; a cash account to pay from.
    Private Sub Accounts()
        ' The accounts get ids 1, 2 and 3 in insert order: Cash box, Inventory, Purchases. The
        ' parameter values "2" and "3" below refer to those ids, and the payment dialogs pick
        ' account 1.
        Pos.Query("INSERT INTO acc_chart_of_account (acc_code, acc_name, acc_ar_name, acc_type_id, acc_kind_master_id, default_currency_master_id, company_master_id, active) VALUES " &
                  "(N'1100', N'Cash box', N'الصندوق', 2, 1, 1, 1, 1), (N'1300', N'Inventory', N'المخزون', 1, 1, 1, 1, 1), (N'5100', N'Purchases', N'المشتريات', 1, 1, 1, 1, 1)")
        ' All four parameters belong to company 1 and branch 1, the branch the invoices are made
        ' in.
        Pos.Query("INSERT INTO sys_parameter_value (company_master_id, branch_master_id, sys_parameter_id, value) VALUES (1, 1, 4, N'1'), (1, 1, 11, N'0'), (1, 1, 12, N'2'), (1, 1, 13, N'3')")
    End Sub

    <Fact>
    Public Sub Purchase_invoice_paid_in_cash_is_posted_with_its_journal_and_stock()
        StockItems()
        Accounts()
        Dim supplier_id = Supplier("Gulf Flour Mills")
        Dim f = OpenPage(Of frm_pu_inv)(307)
        f.cmb_supplier.SelectedValue = supplier_id
        f.txt_rate.Text = "1"
        PickItem("Flour", "3")
        f.btn_sub_add.PerformClick()
        EditCell(f.dg_po_details, 0, "buy_price", "10")
        PickItem("Flour", "4")
        f.btn_sub_add.PerformClick()
        ' The second line is 4 × 25 = 100. It is the only line left after the delete below.
        EditCell(f.dg_po_details, 1, "buy_price", "25")
        ' the first line (3 at 10) is removed before posting
        f.dg_po_details.CurrentCell = f.dg_po_details.Rows(0).Cells("buy_price")
        ' One answer only, for the removal confirmation. The post later queues its own.
        Answer("yes")
        f.btn_sub_delete.PerformClick()
        ' The payments are on the second tab, and switching to it runs its selection handling.
        f.TabControl1.SelectedTab = f.TabPage2
        Application.DoEvents()
        ' a payment of 20 and one of 100; the first is removed (Remove Record)
        For Each amount In {"20", "100"}
            ' Each click of Button4 opens a new payment dialog, so a handler is set up for each
            ' amount.
            WhenOpen(Function(d) TypeOf d Is frm_pu_cash_payment,
                     Sub(d)
                         Dim cash = DirectCast(d, frm_pu_cash_payment)
                         cash.cmb_acc.SelectedValue = 1
                         cash.txt_rate.Text = "1"
                         cash.txt_amt.Text = amount
                         cash.btn_ok.PerformClick()
                     End Sub)
            f.Button4.PerformClick()
        Next
        ' Row 0 is the payment of 20, made current so that Button6 removes it.
        f.dg_payment.CurrentCell = f.dg_payment.Rows(0).Cells("amount")
        f.Button6.PerformClick()
        ' Totals show three decimals: buy total 100, cash 100 after removing the 20, and balance
        ' 100 − 100 = 0.
        Assert.Equal({"100.000", "100.000", "0.000"}, {f.txt_total_buy_price.Text, f.txt_total_cash.Text, f.txt_balance.Text})
        Answer("yes", "ok")
        f.btn_post.PerformClick()

        ' The removal confirmation answered earlier is listed first, then the post's confirmation
        ' and its success message.
        Assert.Equal({"Are you sure you want to remove selected item from Purchase Invoice ?", "are you sure you want to post current document to account?", "Operation was successfully (Create New Document)"}, Shown)
        Dim head = Pos.Query("SELECT doc_id, doc_ref, status FROM purchase_header WHERE document_type_id = 7").Rows.Cast(Of DataRow).Single()
        ' The posted invoice gets type 7 in its reference and status "p".
        Assert.Equal({"1-7-1", "p"}, {CStr(head("doc_ref")), CStr(head("status"))})
        Dim paid = Pos.Query("SELECT acc_id, paytype, amount, payment_voucher_no FROM pu_payment_voucher WHERE doc_id = @p0", head("doc_id")).Rows.Cast(Of DataRow).Single()
        ' The cash paid is saved as a payment voucher with its own reference of type 8, 1-8-1, on
        ' account 1.
        Assert.Equal({"1", "1", "1-8-1"}, {CStr(paid("acc_id")), CStr(paid("paytype")), CStr(paid("payment_voucher_no"))})
        Assert.Equal(100D, CDec(paid("amount")))
        Dim journal = Pos.Query("SELECT d.acc_id, d.acc_name, d.debit_amt, d.credit_amt FROM acc_journal_ledger_header h JOIN acc_journal_ledger_details d ON d.journal_id = h.journal_id WHERE h.document_type_id = 7 AND h.doc_ref = N'1-7-1' ORDER BY d.acc_id").Rows.Cast(Of DataRow).ToList()
        ' Cash box is credited 100 and Purchases debited 100. No line falls on the Inventory
        ' account.
        Assert.Equal({"1:Cash box:0:100", "3:Purchases:100:0"}, journal.Select(Function(r) r(0) & ":" & r(1) & ":" & CDec(r(2)).ToString("0") & ":" & CDec(r(3)).ToString("0")).ToArray())
        ' Only the 4 units of the remaining line reach the stock. The deleted 3 never do.
        Assert.Equal(4D, CDec(Pos.Query("SELECT on_hand_qty FROM inv_item_master WHERE item_master_id = 7").Rows(0)(0)))
        ' The deleted line is also absent from the saved details.
        Assert.Equal(4D, CDec(Pos.Query("SELECT qty FROM purchase_details WHERE doc_id = @p0", head("doc_id")).Rows.Cast(Of DataRow).Single()(0)))
    End Sub

    <Fact>
    Public Sub Invoice_of_a_cash_supplier_with_a_balance_is_not_posted()
        StockItems()
        Accounts()
        Dim supplier_id = Supplier("Gulf Flour Mills")
        Dim f = OpenPage(Of frm_pu_inv)(307)
        f.cmb_supplier.SelectedValue = supplier_id
        f.txt_rate.Text = "1"
        PickItem("Flour", "4")
        f.btn_sub_add.PerformClick()
        EditCell(f.dg_po_details, 0, "buy_price", "25")
        ' Two answers are queued, for the post confirmation and for the refusal that follows it.
        Answer("yes", "ok")
        f.btn_post.PerformClick()

        ' Nothing is paid, so the balance is 4 × 25 = 100. Shown(1) is the box after the
        ' confirmation.
        Assert.Equal("Sorry ,This supplier is not credit ! , please check invoice amount and balance", Shown(1))
        ' The refusal stops the post before the header is written.
        Assert.Equal(0, Pos.Query("SELECT COUNT(*) FROM purchase_header").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub Cash_payment_needs_a_rate_and_an_amount()
        ' The dialog is made and shown directly, without a page of its own.
        Dim d As New frm_pu_cash_payment
        d.Show()
        d.txt_rate.Text = "0"
        ' Both refusals below show an ok box, so both answers are queued before the first click.
        Answer("ok", "ok")
        ' A rate of 0 is refused before the amount is checked.
        d.btn_ok.PerformClick()
        d.txt_rate.Text = "1"
        ' An empty amount is refused once the rate is valid.
        d.txt_amt.Text = ""
        d.btn_ok.PerformClick()
        Application.DoEvents()

        Assert.Equal({"Please,fill currency rate !", "Please,enter amount !"}, Shown)
        ' Neither refusal closes the dialog with a result.
        Assert.Equal(DialogResult.None, d.DialogResult)
    End Sub

    <Fact>
    Public Sub Purchase_request_asks_the_supplying_branch_for_items()
        StockItems()
        ' The harbour branch's id comes from the identity column, so it is read back rather than
        ' assumed.
        Dim harbour = CInt(Pos.Query("INSERT INTO sys_branch_master (company_master_id, branch_master_en_name, branch_master_ar_name) VALUES (1, N'Harbour', N'الميناء'); SELECT SCOPE_IDENTITY()").Rows(0)(0))
        ' This gives the harbour branch a warehouse of its own, so its warehouse combo has an item
        ' at index 0.
        Pos.Query("INSERT INTO inventory_master (inventory_master_name, branch_master_id, company_master_id) VALUES (N'Harbour store', @p0, 1)", harbour)
        Dim f = OpenPage(Of frm_pu_PR)(301)
        ' asked of the harbour branch's store, for branch 1's
        f.cmb_branch_master.SelectedValue = harbour
        ' Index 0 is the harbour store once the branch combo is on harbour.
        f.cmb_warehouse.SelectedIndex = 0
        f.cmb_to_branch.SelectedValue = 1
        ' Index 0 is Main store, branch 1's only warehouse.
        f.cmb_to_warehouse.SelectedIndex = 0
        PickItem("Flour", "6")
        f.btn_sub_add.PerformClick()
        Answer("yes", "ok")
        f.btn_update_record.PerformClick()

        Assert.Equal({"Are you sure you want to save ?", "Successfully Create New Purcahse Request Document"}, Shown)
        Dim line = Pos.Query("SELECT h.doc_ref, h.document_type_id, h.status, h.branch_master_id, h.to_branch_master_id, d.item_master_id, d.qty FROM inv_transfere_header h JOIN inv_transfere_details d ON d.doc_id = h.doc_id").Rows.Cast(Of DataRow).Single()
        ' The saved header has branch_master_id 1 and to_branch_master_id harbour, the opposite of
        ' how the screen's branch fields were set. The document type is 1, status "o", and the
        ' reference is 1-1-1.
        Assert.Equal({"1-1-1", "1", "o", "1", CStr(harbour), "7"}, line.ItemArray.Take(6).Select(Function(v) v.ToString()).ToArray())
        Assert.Equal(6D, CDec(line("qty")))
    End Sub

    ''' <summary>A goods received note of 10 Flour at 120 from the supplier, saved as its screen saves one, and the stock counted.</summary>
    Private Function ReceivedFlour(supplier_id As Integer) As String
        ' The header procedure fills @r and @d, and the details call then uses both. The stock
        ' procedure runs after the line exists. @p0 is the supplier and @p1 today, and SELECT @r
        ' returns the reference as the table's only cell.
        Return CStr(Pos.Query("DECLARE @r nvarchar(50) = N'', @d int = 0; " &
                              "EXEC update_grn @r OUTPUT, 5, @d OUTPUT, @p1, 1, NULL, N'flour in', 1, N'o', @p0, 1, N'INV-553', 0; " &
                              "EXEC update_grn_details 0, @d, 5, @r, 7, 1, N'6281', 1, 1, 12, 10, 120, 1, 1, 0, 0; " &
                              "EXEC update_current_inv_item_stock 7, 1, 1, @p1; SELECT @r", supplier_id, Today).Rows(0)(0))
    End Function

    <Fact>
    Public Sub Goods_received_note_is_found_and_printed()
        StockItems()
        ' The reference comes from the saved note, so the find dialog below searches for a real
        ' value.
        Dim ref = ReceivedFlour(Supplier("Gulf Flour Mills"))
        Dim f = OpenPage(Of frm_pu_grn)(306)
        WhenOpen(Function(d) TypeOf d Is frm_find_purchase_doc,
                 Sub(d)
                     Dim find = DirectCast(d, frm_find_purchase_doc)
                     find.txt_find.Text = ref
                     find.btn_ok.PerformClick()
                 End Sub)
        ' Find opens the purchase document search, answered with the saved reference, and loads
        ' that note into the form.
        f.btn_find_record.PerformClick()
        Assert.Equal(ref, f.txt_doc_ref.Text)
        Assert.Equal("Flour", f.dg_grn_details.Rows(0).Cells("item_master_en_name").Value)
        ' Printing opens a report preview form and does not block the test.
        f.btn_print.PerformClick()

        ' the preview this print opened (a preview that an earlier test class left open stays listed before it)
        Dim view = Application.OpenForms.OfType(Of frm_rpt_view)().Last()
        ' The viewer's first child control holds the report text checked below: the report and
        ' procedure names, the supplier, the item and the reference.
        Dim text = view.CrystalReportViewer1.Controls(0).Text
        Assert.Contains("rpt_purchase_grn_report", text)
        Assert.Contains("goods_receipt_note_report", text)
        Assert.Contains("Gulf Flour Mills", text)
        Assert.Contains("Flour", text)
        Assert.Contains(ref, text)
        ' The preview is closed, so later tests find only their own previews.
        view.Close()
    End Sub

    <Fact>
    Public Sub Back_office_sales_invoice_takes_the_items_off_the_warehouse_stock()
        StockItems()
        Dim supplier_id = Supplier("Harbour Bakery")
        ' The stock starts at 10 Flour from the received note.
        ReceivedFlour(supplier_id)
        Dim f = OpenPage(Of frm_backoffice_sales)(309)
        ' Index 0 is Main store, inventory_master_id 1, which is where the stock was received.
        f.cmb_warehouse.SelectedIndex = 0
        f.cmb_supplier.SelectedValue = supplier_id
        PickItem("Flour", "4")
        f.btn_sub_add.PerformClick()
        ' The line's total is 60, for 4 units.
        EditCell(f.dg_grn_details, 0, "net_price", "60")
        Answer("yes", "ok")
        f.btn_update_record.PerformClick()

        Assert.Equal({"Are you sure you want to save ?", "Successfully Create New Goods Reeceipt Note"}, Shown)
        ' A back-office sales invoice is saved in purchase_header with document type 12.
        Assert.Equal("1-12-1", CStr(Pos.Query("SELECT doc_ref FROM purchase_header WHERE document_type_id = 12").Rows(0)(0)))
        ' 10 received − 4 sold = 6 in the warehouse.
        Assert.Equal(6D, CDec(Pos.Query("SELECT on_hand_qty FROM inv_item_on_hand WHERE item_master_id = 7 AND inventory_master_id = 1").Rows(0)(0)))
        ' The item's total falls to 6 as well.
        Assert.Equal(6D, CDec(Pos.Query("SELECT on_hand_qty FROM inv_item_master WHERE item_master_id = 7").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub Supplier_quotation_prices_a_local_purchase_order()
        StockItems()
        Dim supplier_id = Supplier("Gulf Flour Mills")
        Dim lpo = OpenPage(Of frm_pu_LPO)(303)
        lpo.cmb_branch_master.SelectedValue = 1
        ' Choosing the branch fills the warehouse combo with that branch's store.
        Assert.Equal("Main store", lpo.cmb_warehouse.Text)
        WhenOpen(Function(d) TypeOf d Is fnd_item_master,
                 Sub(d)
                     Dim find = DirectCast(d, fnd_item_master)
                     find.txt_find.Text = "Flour"
                     find.btn_ok.PerformClick()
                 End Sub)
        ' On this screen the add button opens fnd_item_master instead of the usual item picker.
        ' The quantity is typed in the grid below.
        lpo.btn_sub_add.PerformClick()
        EditCell(lpo.dg_lpo_details, 0, "qty", "50")
        EditCell(lpo.dg_lpo_details, 0, "buy_price", "3.5")
        Answer("yes", "ok")
        lpo.btn_update_record.PerformClick()
        ' An LPO is document type 2, so its reference is 1-2-1.
        Assert.Equal("1-2-1", lpo.txt_doc_ref.Text)
        lpo.Close()

        ' Page 304 opens the quotation screen, which starts from an LPO.
        Dim q = OpenPage(Of frm_pu_LPO_qoutation)(304)
        q.cmb_supplier.SelectedValue = supplier_id
        WhenOpen(Function(d) TypeOf d Is frm_find_purchase_doc,
                 Sub(d)
                     Dim find = DirectCast(d, frm_find_purchase_doc)
                     ' Open documents are searched, which finds the LPO that was just saved.
                     find.rd_open_doc.Checked = True
                     find.btn_ok.PerformClick()
                 End Sub)
        ' Loading fills the quotation's grid from the LPO's lines, and its reference from the
        ' LPO's.
        q.btn_load_lpo.PerformClick()
        Assert.Equal("1-2-1", q.txt_lpo_doc_ref.Text)
        ' The supplier's price is typed next to the LPO's buy price of 3.5.
        EditCell(q.dg_lpo_details, 0, "supplier_price", "3.2")
        Answer("yes", "ok")
        q.btn_update_record.PerformClick()

        ' Both saves are in the one list, because Shown collects the boxes of the whole test.
        Assert.Equal({"Are you sure you want to save ?", "Successfully Create New LPO", "Are you sure you want to save ?", "Successfully Create New LPOQ"}, Shown)
        Dim line = Pos.Query("SELECT h.doc_ref, h.from_doc_ref, h.supplier_id, d.item_master_id, d.qty, d.buy_price, d.actual_price FROM purchase_header h JOIN purchase_details d ON d.doc_id = h.doc_id WHERE h.document_type_id = 3").Rows.Cast(Of DataRow).Single()
        ' The quotation is type 3, and from_doc_ref links it back to the LPO.
        Assert.Equal({"1-3-1", "1-2-1", CStr(supplier_id), "7"}, line.ItemArray.Take(4).Select(Function(v) v.ToString()).ToArray())
        ' The quantity and buy price come from the LPO, and the supplier's 3.2 is stored as
        ' actual_price.
        Assert.Equal({50D, 3.5D, 3.2D}, {CDec(line("qty")), CDec(line("buy_price")), CDec(line("actual_price"))})
        ' The details rows carry the document type too.
        Assert.Equal(3, CInt(Pos.Query("SELECT document_type_id FROM purchase_details WHERE doc_ref = N'1-3-1'").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub Sales_customer_is_saved_and_a_used_CR_number_refused()
        Dim f = OpenPage(Of frm_sl_customer_master)(310)
        f.txt_customer_name.Text = "Marina Cafe"
        f.txt_other_name.Text = "مقهى المارينا"
        f.txt_cr.Text = "CR-200"
        Answer("ok")
        f.btn_update_record.PerformClick()
        ' Clear comes before the second customer, so it is saved as new and not as an edit of the
        ' first.
        f.btn_clear_record.PerformClick()
        f.txt_customer_name.Text = "Marina Kitchen"
        f.txt_cr.Text = "CR-200"
        Answer("ok")
        ' This save is refused, because CR-200 already belongs to Marina Cafe.
        f.btn_update_record.PerformClick()

        Assert.Equal({"item updated successfully", "This CR. NO.  CR-200 is already used for another customer!"}, Shown)
        ' Only the first customer exists, with id 1.
        Assert.Equal({"1|Marina Cafe|مقهى المارينا|CR-200|True"}, Pos.Query("SELECT customer_id, customer_name_en, customer_name_ar, cr_no, active FROM sl_customer_master").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray())
    End Sub

    <Fact>
    Public Sub Sales_customer_saved_after_Clear_takes_no_account_of_the_customer_shown_before()
        ' Marina receivable is inserted first and gets account id 1, which the customer row below
        ' uses.
        Pos.Query("INSERT INTO acc_chart_of_account (acc_code, acc_name, acc_ar_name, acc_type_id, acc_kind_master_id, company_master_id, active) VALUES (N'1200', N'Marina receivable', N'مدين', 2, 3, 1, 1), (N'1300', N'Harbour receivable', N'مدين', 2, 3, 1, 1)")
        ' Marina Cafe on Marina receivable, the second account listed (by name).
        Pos.Query("INSERT INTO sl_customer_master (customer_id, customer_name_en, customer_name_ar, active, account_id) VALUES (1, N'Marina Cafe', N'Marina Cafe', 1, 1)")
        Dim f = OpenPage(Of frm_sl_customer_master)(310)
        ' Shown as Find shows the customer picked.
        f.select_customer(1)
        f.btn_clear_record.PerformClick()
        ' After Clear, no account is selected.
        Assert.Equal(-1, f.cmb_account.SelectedIndex)
        f.txt_customer_name.Text = "Harbour Kitchen"
        Answer("ok")
        f.btn_update_record.PerformClick()

        Assert.Equal({"item updated successfully"}, Shown)
        ' ISNULL turns a missing account into "". The new customer has no account, and none is
        ' carried over from Marina Cafe.
        Assert.Equal("", Pos.Query("SELECT ISNULL(CONVERT(nvarchar(10), account_id), N'') FROM sl_customer_master WHERE customer_name_en = N'Harbour Kitchen'").Rows(0)(0))
        f.Close()
    End Sub

    <Fact>
    Public Sub Invoice_of_a_credit_supplier_paid_in_part_puts_the_rest_on_its_account()
        StockItems()
        Accounts()
        ' After the three accounts from Accounts, this payable account gets id 4.
        Pos.Query("INSERT INTO acc_chart_of_account (acc_code, acc_name, acc_ar_name, acc_type_id, acc_kind_master_id, company_master_id, active) VALUES (N'2100', N'Gulf Flour Mills payable', N'دائن', 2, 2, 1, 1)")
        ' A supplier with an account is treated as a credit supplier. Its account, 4, takes what
        ' is left unpaid.
        Dim supplier_id = CInt(Pos.Query("INSERT INTO pu_supplier_master (supplier_name_en, active, account_id) VALUES (N'Gulf Flour Mills', 1, 4); SELECT SCOPE_IDENTITY()").Rows(0)(0))
        Dim f = OpenPage(Of frm_pu_inv)(307)
        f.cmb_supplier.SelectedValue = supplier_id
        f.txt_rate.Text = "1"
        PickItem("Flour", "4")
        f.btn_sub_add.PerformClick()
        EditCell(f.dg_po_details, 0, "buy_price", "25")
        f.TabControl1.SelectedTab = f.TabPage2
        Application.DoEvents()
        WhenOpen(Function(d) TypeOf d Is frm_pu_cash_payment,
                 Sub(d)
                     Dim cash = DirectCast(d, frm_pu_cash_payment)
                     cash.cmb_acc.SelectedValue = 1
                     cash.txt_rate.Text = "1"
                     cash.txt_amt.Text = "60"
                     cash.btn_ok.PerformClick()
                 End Sub)
        ' The payment of 60 is added in its dialog.
        f.Button4.PerformClick()
        Assert.Equal("Credit", f.lbl_supp_type.Text)
        ' The balance is 100 − 60 = 40.
        Assert.Equal("40.000", f.txt_balance.Text)
        Answer("yes", "ok")
        f.btn_post.PerformClick()

        Assert.Equal("Operation was successfully (Create New Document)", Shown(1))
        Dim journal = Pos.Query("SELECT d.acc_id, d.debit_amt, d.credit_amt FROM acc_journal_ledger_details d ORDER BY d.acc_id").Rows.Cast(Of DataRow).ToList()
        ' Cash box is credited 60 and Purchases debited 100, and the supplier's account 4 takes
        ' the remaining 40 as a credit, so 60 + 40 balances the 100.
        Assert.Equal({"1:0:60", "3:100:0", "4:0:40"}, journal.Select(Function(r) r(0) & ":" & CDec(r(1)).ToString("0") & ":" & CDec(r(2)).ToString("0")).ToArray())
    End Sub

    <Fact>
    Public Sub Invoice_in_a_foreign_currency_is_posted_with_entries_balanced_in_local_currency()
        StockItems()
        Accounts()
        ' Currency 2 is valued at 0.377 local units per unit.
        Pos.Query("INSERT INTO sys_company_currency (currency_id, company_master_id, currency_en_name, currency_ar_name, currency_rate) VALUES (2, 1, N'US dollar', N'دولار', 0.377)")
        Pos.Query("INSERT INTO acc_chart_of_account (acc_code, acc_name, acc_ar_name, acc_type_id, acc_kind_master_id, company_master_id, active) VALUES (N'2100', N'Gulf Flour Mills payable', N'دائن', 2, 2, 1, 1)")
        Dim supplier_id = CInt(Pos.Query("INSERT INTO pu_supplier_master (supplier_name_en, active, account_id) VALUES (N'Gulf Flour Mills', 1, 4); SELECT SCOPE_IDENTITY()").Rows(0)(0))
        Dim f = OpenPage(Of frm_pu_inv)(307)
        f.cmb_supplier.SelectedValue = supplier_id
        ' The invoice is in currency 2, so its lines are priced in that currency: 4 × 25 = 100.
        f.cmb_currency.SelectedValue = 2
        PickItem("Flour", "4")
        f.btn_sub_add.PerformClick()
        EditCell(f.dg_po_details, 0, "buy_price", "25")
        f.TabControl1.SelectedTab = f.TabPage2
        Application.DoEvents()
        WhenOpen(Function(d) TypeOf d Is frm_pu_cash_payment,
                 Sub(d)
                     Dim cash = DirectCast(d, frm_pu_cash_payment)
                     cash.cmb_acc.SelectedValue = 1
                     cash.txt_rate.Text = "1"
                     ' The payment's rate is 1, so 20 is a local amount.
                     cash.txt_amt.Text = "20"
                     cash.btn_ok.PerformClick()
                 End Sub)
        f.Button4.PerformClick()
        ' 100 dollars at 0.377 is 37.7 in local currency
        Assert.Equal(37.7D, CDec(f.txt_total_buy_price.Text))
        Answer("yes", "ok")
        f.btn_post.PerformClick()

        Assert.Equal("Operation was successfully (Create New Document)", Shown(1))
        ' Each amount is multiplied by its line's rate to bring it back to local currency before
        ' comparing.
        Dim journal = Pos.Query("SELECT acc_id, debit_amt * currency_rate, credit_amt * currency_rate FROM acc_journal_ledger_details ORDER BY acc_id").Rows.Cast(Of DataRow).ToList()
        ' Cash 20 plus the supplier's 17.7 makes 37.7 of credit, equal to the Purchases debit of
        ' 37.7.
        Assert.Equal({"1:0:20", "3:37.7:0", "4:0:17.7"}, journal.Select(Function(r) r(0) & ":" & CDec(r(1)).ToString("0.##") & ":" & CDec(r(2)).ToString("0.##")).ToArray())
    End Sub

    <Fact>
    Public Sub Receipt_with_item_specifications_is_saved_as_a_goods_received_note()
        StockItems()
        Dim supplier_id = Supplier("Gulf Flour Mills")
        Dim f = OpenPage(Of frm_advanced_item_specific)(308)
        ' Branch 1 is set, so the reference starts with 1.
        f.cmb_branch_master.SelectedValue = 1
        f.cmb_supplier.SelectedValue = supplier_id
        PickItem("Flour", "3")
        ' No price is entered; the test checks only the reference, supplier, item and quantity.
        f.btn_sub_add.PerformClick()
        Answer("yes", "ok")
        f.btn_update_record.PerformClick()

        ' The screen shows the same messages as a goods received note.
        Assert.Equal({"Are you sure you want to save ?", "Successfully Create New Goods Reeceipt Note"}, Shown)
        ' The receipt is saved as document type 5, the same as the goods received note screen.
        Dim line = Pos.Query("SELECT h.doc_ref, h.supplier_id, d.item_master_id, d.qty FROM purchase_header h JOIN purchase_details d ON d.doc_id = h.doc_id WHERE h.document_type_id = 5").Rows.Cast(Of DataRow).Single()
        Assert.Equal({"1-5-1", CStr(supplier_id), "7"}, line.ItemArray.Take(3).Select(Function(v) v.ToString()).ToArray())
        Assert.Equal(3D, CDec(line("qty")))
    End Sub

    <Fact>
    Public Sub Purchase_request_is_saved_and_printed_on_the_cashier_printer()
        StockItems()
        ' A folder with a new GUID in its name keeps this test's printed copies apart from any
        ' others.
        Dim spool = IO.Path.Combine(IO.Path.GetTempPath(), "spool-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(spool)
        ' The file .default-printer names the default printer "till". The printed copy is read
        ' back as that name with .txt.
        IO.File.WriteAllText(IO.Path.Combine(spool, ".default-printer"), "till")
        ' REPORT_SPOOL points printing at the folder, from which the printed copy is read back
        ' below.
        Environment.SetEnvironmentVariable("REPORT_SPOOL", spool)
        Try
            Dim f = OpenPage(Of frm_pu_PR)(301)
            f.cmb_to_branch.SelectedValue = 1
            f.cmb_to_warehouse.SelectedIndex = 0
            f.cmb_branch_master.SelectedValue = 1
            f.cmb_warehouse.SelectedIndex = 0
            PickItem("Flour", "6")
            f.btn_sub_add.PerformClick()
            Answer("yes", "ok")
            ' Printing an unsaved request first saves it, which shows the confirmation and success
            ' boxes.
            f.btn_print.PerformClick()

            Assert.Equal({"Are you sure you want to save ?", "Successfully Create New Purcahse Request Document"}, Shown)
            ' the terminal has no cashier printer of its own: the default printer takes the copy
            Dim printed = IO.File.ReadAllText(IO.Path.Combine(spool, If(MelriLio.mymodule.cashierprintername = "", "till", MelriLio.mymodule.cashierprintername) & ".txt"))
            Assert.Contains("rpt_purchase_request_by_doc_ref_thermall", printed)
            Assert.Contains("load_inv_transfere_header_report", printed)
            Assert.Contains("1-1-1", printed)
            Assert.Contains("Flour", printed)
        Finally
            ' The variable and folder are removed even when an assert fails, so they do not
            ' outlive this test.
            Environment.SetEnvironmentVariable("REPORT_SPOOL", Nothing)
            IO.Directory.Delete(spool, True)
        End Try
    End Sub

    <Fact>
    Public Sub Purchase_request_summary_lists_the_day_posted_requests_and_their_lines()
        StockItems()
        ' Two requests are made on the same day: a posted one ("p") with a line of 8 Flour, and an
        ' open one ("o") with no lines. @r is reset before the second header, so the first one's
        ' reference is not passed in.
        Pos.Query("DECLARE @r nvarchar(50) = N'', @d int = 0; EXEC update_pr @r OUTPUT, 1, @d OUTPUT, '2026-12-01', 1, 1, NULL, N'for the weekend', 1, N'p', 0, 1, 1; " &
                  "EXEC update_pr_details 0, @d, 1, @r, 7, 1, N'6281', 1, 1, 0, 8, 0, 1, 1; " &
                  "SET @r = N''; EXEC update_pr @r OUTPUT, 1, @d OUTPUT, '2026-12-01', 1, 1, NULL, N'still open', 1, N'o', 0, 1, 1")
        Dim f = OpenPage(Of frm_pr_summary)(302)
        ' The picker's day is the day both requests were given.
        f.DateTimePicker1.Value = New Date(2026, 12, 1)
        ' This lets the summary's grids finish loading before they are read.
        Application.DoEvents()

        ' Only the posted request is listed. The open request of the same day is left out.
        Assert.Equal({"1-1-1"}, f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("doc_ref").Value)).ToArray())
        ' The lines grid shows the listed request's one line.
        Assert.Equal({"Flour:8"}, f.dg_grn_details.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("item_master_en_name").Value & ":" & CDec(r.Cells("qty").Value).ToString("0")).ToArray())
    End Sub

    <Fact>
    Public Sub Goods_received_note_is_posted_and_then_kept_from_saving()
        StockItems()
        Dim supplier_id = Supplier("Gulf Flour Mills")
        Dim f = OpenPage(Of frm_pu_grn)(306)
        f.cmb_warehouse.SelectedIndex = 0
        f.cmb_supplier.SelectedValue = supplier_id
        PickItem("Flour", "5")
        f.btn_sub_add.PerformClick()
        EditCell(f.dg_grn_details, 0, "net_price", "55")
        ' Posting first asks whether to post, then saves with its own confirmation and success
        ' boxes, so three answers are queued.
        Answer("yes", "yes", "ok")
        f.btn_post.PerformClick()

        ' The order shows that posting saves the note after the post confirmation.
        Assert.Equal({"Are you sure you want to post to account ?", "Are you sure you want to save ?", "Successfully Create New Goods Reeceipt Note"}, Shown)
        Dim head = Pos.Query("SELECT status, post_date FROM purchase_header WHERE doc_ref = N'1-5-1'").Rows.Cast(Of DataRow).Single()
        Assert.Equal("p", CStr(head("status")))
        ' Posting sets post_date as well as status "p".
        Assert.False(IsDBNull(head("post_date")))
        Assert.False(f.btn_post.Enabled)
        ' Once posted, the note can be neither posted nor saved again.
        Assert.False(f.btn_update_record.Enabled)
    End Sub

    <Fact>
    Public Sub Goods_received_are_copied_into_a_transfer_a_line_each()
        StockItems()
        ' Sugar is a second item, id 8, so the note has two lines.
        Pos.Query("INSERT INTO inv_item_master (item_master_id, item_master_en_name, item_master_ar_name, unit_master_id, on_hand_qty, active) VALUES (8, N'Sugar', N'سكر', 1, 0, 1)")
        ' Sugar's barcode has factor 1, like Flour's.
        Pos.Query("INSERT INTO inv_barcode_master (barcode_master_id, item_master_id, barcode, unit_master_id, factor, active) VALUES (2, 8, N'6282', 1, 1, 1)")
        Dim harbour = CInt(Pos.Query("INSERT INTO sys_branch_master (company_master_id, branch_master_en_name, branch_master_ar_name) VALUES (1, N'Harbour', N'الميناء'); SELECT SCOPE_IDENTITY()").Rows(0)(0))
        Pos.Query("INSERT INTO inventory_master (inventory_master_name, branch_master_id, company_master_id) VALUES (N'Harbour store', @p0, 1)", harbour)
        Dim supplier_id = Supplier("Gulf Flour Mills")
        Dim f = OpenPage(Of frm_pu_grn)(306)
        f.cmb_warehouse.SelectedIndex = 0
        f.cmb_supplier.SelectedValue = supplier_id
        PickItem("Flour", "10")
        f.btn_sub_add.PerformClick()
        PickItem("Sugar", "4")
        f.btn_sub_add.PerformClick()
        ' The transfer asks for the branch and warehouse the goods go to. The harbour store is
        ' picked.
        WhenOpen(Function(d) TypeOf d Is frm_select_branch,
                 Sub(d)
                     Dim pick = DirectCast(d, frm_select_branch)
                     pick.cmb_branch_master.SelectedValue = harbour
                     pick.cmb_warehouse.SelectedIndex = 0
                     pick.Button6.PerformClick()
                 End Sub)
        Answer("yes", "ok")
        ' The transfer button opens a transfer form filled from this note's lines.
        f.btn_transfere.PerformClick()

        ' Single fails unless exactly one transfer form is open.
        Dim t = Application.OpenForms.OfType(Of frm_inv_transfer)().Single()
        ' The from warehouse is the note's, and the to fields are the ones picked in the dialog.
        Assert.Equal({"Main store", "Harbour", "Harbour store"}, {t.cmb_warehouse.Text, t.cmb_to_branch.Text, t.cmb_to_warehouse.Text})
        Dim lines = t.dg_grn_details.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("item_master_en_name").Value & ":" & CDec(r.Cells("qty").Value).ToString("0") & ":" & CStr(r.Cells("tran_id").Value)).ToArray()
        ' Each received line becomes one transfer line, in the same order, with tran_id numbered 1
        ' and 2.
        Assert.Equal({"Flour:10:1", "Sugar:4:2"}, lines)
        t.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' This releases what the test's PosBehindLicence holds. Forms opened by the test are not
        ' closed here.
        Pos.Dispose()
    End Sub
End Class
