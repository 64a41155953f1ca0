' Back office slips: finders, account lists and documents reopened, behind the
' licence check (PosBehindLicence). Each screen opened as frm_backoffice opens a page, by its
' sys_pages.form_name from the POS assembly; filled and its buttons pressed as a user would; then
' what the screen shows and what the database holds.
Imports MelriLio

''' <summary>
''' Each test gets its own POS instance and a timer that answers the program's message boxes while a
''' dialog or DoEvents runs the message loop.
''' </summary>
Public Class BackOfficeSlipsTests
    Implements IDisposable

    Private ReadOnly Pos As New PosBehindLicence
    ''' <summary>The texts of the program's message boxes (frmmessage), each answered with Answer (or ok).</summary>
    Private ReadOnly Said As New List(Of String)
    ''' <summary>
    ''' The name of the button clicked on each box. When the box has no visible button of that name,
    ''' ok is clicked instead.
    ''' </summary>
    Private Answer As String = "ok"
    ''' <summary>
    ''' A WinForms timer: it ticks only while a message loop runs, which is the case during the
    ''' modal screens the tests open.
    ''' </summary>
    Private ReadOnly Boxes As New Timer With {.Interval = 100}
    ''' <summary>
    ''' Boxes already noted. Hidden ones are dropped first, so a box seen again is clicked again but
    ''' its text is added to Said only once.
    ''' </summary>
    Private ReadOnly Answered As New HashSet(Of Form)

    Public Sub New()
        AddHandler Boxes.Tick, Sub()
                                   Answered.RemoveWhere(Function(x) Not x.Visible)
                                   For Each f In Application.OpenForms.OfType(Of frmmessage)().Where(Function(x) x.Visible).ToList()
                                       If Answered.Add(f) Then Said.Add(f.LinkLabel1.Text)
                                       ' The button is searched for inside the box, nested
                                       ' controls included.
                                       Find(Of Button)(f, If(f.Controls.Find(Answer, True).FirstOrDefault()?.Visible, Answer, "ok")).PerformClick()
                                   Next
                               End Sub
        Boxes.Start()
    End Sub

    Private Function Rows(text As String, ParamArray values() As Object) As String()
        Return Pos.Query(text, values).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) v.ToString()))).ToArray()
    End Function

    ''' <summary>The texts a bound combo lists.</summary>
    Private Shared Function Listed(combo As ComboBox) As String()
        ' GetItemText applies the combo's DisplayMember, so a data-bound combo yields account
        ' names rather than row objects.
        Return combo.Items.Cast(Of Object).Select(Function(i) combo.GetItemText(i)).ToArray()
    End Function

    ''' <summary>Answers the document finder that opens next: keeps the refs it lists, selects the first (cancels when none).</summary>
    Private Shared Sub PickFirstDocument(refs As List(Of String))
        ' The listed refs are copied before choosing. With none listed the finder is cancelled, so
        ' the test sees an empty list instead of a hang.
        WhenOpen(Function(x) TypeOf x Is frm_find_transfere_doc,
                 Sub(x)
                     Dim find = DirectCast(x, frm_find_transfere_doc)
                     refs.AddRange(find.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("doc_ref").Value)))
                     If refs.Count = 0 Then find.btn_cancel.PerformClick() Else find.btn_select.PerformClick()
                 End Sub)
    End Sub

    <Fact>
    Public Sub Transfer_and_request_finders_list_and_open_the_documents_of_their_screen()
        ' One transfer document (type 10, "1-10-1") and one purchase request (type 1, "1-1-1") in
        ' the same table; each finder must list only its own screen's type.
        Pos.Query("INSERT INTO inventory_master (inventory_master_name, branch_master_id, company_master_id) VALUES (N'Main store', 1, 1);
INSERT INTO inv_transfere_header (doc_ref, document_type_id, doc_date, status, branch_master_id, inventory_master_id, to_branch_master_id, to_inventory_master_id) VALUES (N'1-10-1', 10, @p0, N'p', 1, 1, 1, 1), (N'1-1-1', 1, @p0, N'p', 1, 1, 1, 1)", Today)
        Dim transfers As New List(Of String), requests As New List(Of String)
        Dim t = Pos.Open(Of frm_inv_transfer)()
        PickFirstDocument(transfers)
        ' The finder's answer was registered just before, so this click returns only after the
        ' document is chosen.
        t.btn_find_record.PerformClick()
        Dim pr = Pos.Open(Of frm_pu_PR)()
        PickFirstDocument(requests)
        pr.btn_find_record.PerformClick()

        ' One ref each shows that the other screen's document was left out of the list.
        Assert.Equal({"1-10-1"}, transfers)
        Assert.Equal("1-10-1", t.txt_doc_ref.Text)
        Assert.Equal({"1-1-1"}, requests)
        Assert.Equal("1-1-1", pr.txt_doc_ref.Text)
        t.Close()
        pr.Close()
    End Sub

    <Fact>
    Public Sub Supplier_account_list_offers_the_payable_accounts_and_the_one_picked_is_saved()
        ' A cash account of kind 1 and a payable of kind 2; only kind 2 may appear in the
        ' supplier's account list.
        Pos.Query("INSERT INTO acc_chart_of_account (acc_code, acc_name, acc_ar_name, acc_type_id, acc_kind_master_id, company_master_id, active) VALUES (N'1100', N'Cash box', N'الصندوق', 2, 1, 1, 1), (N'2100', N'Mills payable', N'دائن', 2, 2, 1, 1)")
        Dim f = Pos.Open(Of frm_pu_supplier_master)()
        Assert.Equal({"Mills payable"}, Listed(f.cmb_account))
        f.txt_supplier_name.Text = "Gulf Flour Mills"
        ' 2 is the payable account's id, the second row inserted and the only one listed.
        f.cmb_account.SelectedValue = 2
        f.btn_update_record.PerformClick()

        ' A single text shows that the save raised no other box.
        Assert.Equal({"item updated successfully"}, Said)
        Assert.Equal({"2"}, Rows("SELECT account_id FROM pu_supplier_master"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Customer_account_list_offers_the_customer_accounts_and_the_one_picked_is_saved()
        ' A payable of kind 2 and a receivable of kind 3; only kind 3 may appear in the customer's
        ' account list.
        Pos.Query("INSERT INTO acc_chart_of_account (acc_code, acc_name, acc_ar_name, acc_type_id, acc_kind_master_id, company_master_id, active) VALUES (N'2100', N'Mills payable', N'دائن', 2, 2, 1, 1), (N'1200', N'Marina Cafe receivable', N'مدين', 2, 3, 1, 1)")
        Dim f = Pos.Open(Of frm_sl_customer_master)()
        Assert.Equal({"Marina Cafe receivable"}, Listed(f.cmb_account))
        f.txt_customer_name.Text = "Marina Cafe"
        ' 2 is the receivable's id, the second row inserted.
        f.cmb_account.SelectedValue = 2
        f.btn_update_record.PerformClick()

        Assert.Equal({"item updated successfully"}, Said)
        Assert.Equal({"2"}, Rows("SELECT account_id FROM sl_customer_master"))
        f.Close()
    End Sub

    ''' <summary>
    ''' Gives the same name in both languages and returns the new id through SCOPE_IDENTITY, so the
    ''' tests need not assume ids.
    ''' </summary>
    Private Function Supplier(name As String) As Integer
        Return CInt(Pos.Query("INSERT INTO pu_supplier_master (supplier_name_en, supplier_name_ar, active) VALUES (@p0, @p0, 1); SELECT SCOPE_IDENTITY()", name).Rows(0)(0))
    End Function

    ''' <summary>Answers the purchase document finder that opens next with the first document listed.</summary>
    Private Shared Sub FindPurchaseDocument()
        ' OK is pressed without choosing, so the row current when the finder opens is the one
        ' taken.
        WhenOpen(Function(x) TypeOf x Is frm_find_purchase_doc, Sub(x) DirectCast(x, frm_find_purchase_doc).btn_ok.PerformClick())
    End Sub

    <Fact>
    Public Sub Quotation_reopened_shows_its_own_supplier()
        Dim mills = Supplier("Gulf Flour Mills"), bakery = Supplier("Harbour Bakery")
        ' The quotation belongs to mills.
        Pos.Query("INSERT INTO purchase_header (doc_ref, document_type_id, doc_date, branch_master_id, status, supplier_id, from_doc_ref) VALUES (N'1-3-1', 3, @p0, 1, N'o', @p1, N'1-2-1')", Today, mills)
        Dim q = Pos.Open(Of frm_pu_LPO_qoutation)()
        ' The screen is set to bakery first, so the test shows the reopened document replacing the
        ' screen's choice with its own supplier.
        q.cmb_supplier.SelectedValue = bakery
        FindPurchaseDocument()
        q.btn_find_record.PerformClick()

        Assert.Equal("1-3-1", q.txt_doc_ref.Text)
        Assert.Equal(mills, q.cmb_supplier.SelectedValue)
        q.Close()
    End Sub

    <Fact>
    Public Sub Purchase_invoice_reopened_shows_its_supplier_reference_currency_rate_and_total()
        Dim mills = Supplier("Gulf Flour Mills"), bakery = Supplier("Harbour Bakery")
        ' The currency's master rate is 0.4, while the invoice keeps its own 0.377; the reopened
        ' invoice must show 0.377.
        Pos.Query("INSERT INTO sys_company_currency (currency_id, company_master_id, currency_en_name, currency_ar_name, currency_rate) VALUES (2, 1, N'US dollar', N'دولار', 0.4)")
        Pos.Query("INSERT INTO purchase_header (doc_ref, document_type_id, doc_date, branch_master_id, status, supplier_id, supp_ref, currency_id, currency_rate) VALUES (N'1-7-1', 7, @p0, 1, N'o', @p1, N'INV-553', 2, 0.377);
INSERT INTO purchase_details (doc_id, doc_ref, item_master_id, qty, buy_price, net_price) VALUES (1, N'1-7-1', 7, 4, 25, 100)", Today, mills)
        Dim f = Pos.Open(Of frm_pu_inv)()
        f.cmb_supplier.SelectedValue = bakery
        ' Supplier and currency are set to other values first, so the reopened document must
        ' overwrite both.
        f.cmb_currency.SelectedValue = 1
        FindPurchaseDocument()
        f.btn_find_record.PerformClick()

        Assert.Equal("1-7-1", f.txt_doc_ref.Text)
        Assert.Equal({CStr(mills), "INV-553", "2"}, {CStr(f.cmb_supplier.SelectedValue), f.txt_supp_ref.Text, CStr(f.cmb_currency.SelectedValue)})
        Assert.Equal(0.377D, CDec(f.txt_rate.Text))
        ' 100 dollars at 0.377
        Assert.Equal(37.7D, CDec(f.txt_total_buy_price.Text))
        f.Close()
    End Sub

    <Fact>
    Public Sub New_items_of_the_items_sheet_are_saved_each_with_its_own_size_and_price()
        Pos.Query("INSERT INTO inv_price_list_types (price_list_type_id, price_list_type_en_name, active) VALUES (1, N'Sales', 1);
INSERT INTO inv_price_list_master (price_list_master_id, price_list_type_id, price_list_master_en_name, price_list_master_ar_name, active) VALUES (1, 1, N'Dine In', N'Dine In', 1)")
        ' Two new items, ItemID 0, as a sheet adds them.
        Dim sheet = IO.Path.Combine(IO.Path.GetTempPath(), "menu-" & Guid.NewGuid().ToString("N") & ".xls")
        ' Tab-separated text under an .xls name, with a header row and two rows of ItemID 0.
        IO.File.WriteAllLines(sheet, {String.Join(vbTab, "ItemID", "ItemenName", "ItemarName", "GroupName", "SizeName", "SizePrice", "Status"),
                                      String.Join(vbTab, "0", "Club", "كلوب", "Sandwiches", "Large", "7.5", ""),
                                      String.Join(vbTab, "0", "Wrap", "لفافة", "Sandwiches", "Regular", "5", "")})
        Dim f = Pos.Open(Of frm_items_master)()
        WhenOpen(Function(x) TypeOf x Is frm_imports_items,
                 Sub(x)
                     Dim import = DirectCast(x, frm_imports_items)
                     ' The sheet is chosen through PickFile before Button10 is clicked, and
                     ' Button1 then runs the import.
                     PickFile(sheet)
                     import.Button10.PerformClick()
                     import.Button1.PerformClick()
                     import.closebutton.PerformClick()
                 End Sub)
        f.ToolStripButton1.PerformClick()

        Assert.Contains("Finished Import Process", Said)
        ' Each size name becomes the item's barcode text, with a Dine In price (list 1) shown to
        ' three decimals (7.5 shows as 7.500). The rows are ordered by name, Club before Wrap.
        Assert.Equal({"Club|Large|1|7.500", "Wrap|Regular|1|5.000"}, Rows("SELECT i.item_master_en_name, b.barcode, p.price_list_master_id, p.sales_price FROM inv_item_master i INNER JOIN inv_barcode_master b ON b.item_master_id = i.item_master_id INNER JOIN inv_item_price_list p ON p.barcode_master_id = b.barcode_master_id ORDER BY i.item_master_en_name"))
        IO.File.Delete(sheet)
        f.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer stops first, so no tick can click a box of a disposed program.
        Boxes.Stop()
        Pos.Dispose()
    End Sub
End Class
