' Runs a purchase invoice form. It loads one invoice into a DataSet whose header, details, units
' and payment tables feed the controls and two grids, lets the user add, edit and remove item and
' payment rows in memory, and recomputes totals and balance after each change. Saving goes through
' update_purchase_invoice, which works inside one SqlTransaction on the shared connection: it
' writes the header, deletes and rewrites detail and payment rows, and when posting also checks
' branch inventory settings, builds journal entries and updates stock on hand. The write helpers
' share the myTrans field and the caller's SqlCommand, so they must only run while that
' transaction is open. Each row carries a status of "new" or "old", which decides the id it is
' sent with and whether its stored copy survives the delete step.
Imports System.Data.SqlClient
Public Class frm_pu_inv
    ''' <summary>
    ''' Holds the loaded invoice: a header table named after load_purchase_header_pinv plus tables
    ''' renamed details, units and payment. select_Pinv replaces it on each load, and every grid,
    ''' total and save step reads from it.
    ''' </summary>
    Dim dst_doc As DataSet
    Dim doc_ref As String
    Dim from_doc_ref As String
    Dim from_doc_type As Integer
    Dim document_type_id As Integer = 7
    ''' <summary>
    ''' Zero means the form holds an unsaved invoice. update_purchase_invoice uses this to word its
    ''' success message, then keeps the id the header procedure returns.
    ''' </summary>
    Dim doc_id As Integer
    ''' <summary>
    ''' Filled by get_document_info from system parameter 9; zero when that value is null.
    ''' </summary>
    Dim payment_voucher_account_id As Integer
    ''' <summary>
    ''' Opened by update_purchase_invoice and used by every write helper for savepoints and
    ''' rollbacks, so those helpers depend on it being the live transaction of the current save.
    ''' </summary>
    Dim myTrans As SqlTransaction

#Region "Load data"
    Public Sub load_branch_master()
        Try
            ' Lists the branches of the current company. The combo shows the Arabic or English
            ' name according to Selected_Language and yields branch_master_id as its value.
            Dim clsr As New SqlCommand("load_sys_branch_master", Connect)
            clsr.CommandType = CommandType.StoredProcedure
            clsr.Parameters.Add("@company_master_id", company_master_id)
            Dim da As New SqlDataAdapter(clsr)
            Dim dst As New DataSet
            da.Fill(dst, "load_sys_branch_master")
            cmb_branch_master.DataSource = dst.Tables("load_sys_branch_master")
            If Selected_Language = "arabic" Then
                cmb_branch_master.DisplayMember = "branch_master_ar_name"
            Else
                cmb_branch_master.DisplayMember = "branch_master_en_name"
            End If
            cmb_branch_master.ValueMember = "branch_master_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the branch's inventory settings through the caller's command, so the query runs inside
    ''' whatever transaction that command carries. The parameters are cleared first because the
    ''' command still holds those of the previous procedure. Each field comes from the row that
    ''' matches the branch and one sys_parameter_id, and a null value becomes 0. A missing row makes
    ''' the (0) index throw, so the catch shows the error and the function returns Nothing. Nothing
    ''' is also returned when a required account is 0, and the caller treats that as a cancel.
    ''' </summary>
    Public Function get_inventory_parameters(cmd As SqlCommand, company_master_id As Integer, branch_master_id As Integer) As invnetory_parameteres
        Try
            Dim cls As New invnetory_parameteres 'create new instance of Parameters
            cmd.Parameters.Clear() 'clear sqlcommand parameters
            cmd.CommandText = "get_company_sys_parameter_value" 'name of stored procedure
            cmd.CommandType = CommandType.StoredProcedure 'type of command
            cmd.Parameters.Add("@company_master_id", mymodule.company_master_id) 'parameters section
            Dim da As New SqlDataAdapter(cmd) 'create new data adapter
            Dim dst As New DataSet 'create new dataset
            da.Fill(dst, "get_company_sys_parameter_value") 'fill dataset from store procedure by using dataadapter
            'closing_inventory_period_id
            cls.closing_inventory_period_id = IsNull(dst.Tables(0).Select("branch_master_id=" & branch_master_id & " and sys_parameter_id=4")(0)("value"), 0)
            'cost of sales
            cls.cost_of_sales_acc_id = IsNull(dst.Tables(0).Select("branch_master_id=" & branch_master_id & " and sys_parameter_id=11")(0)("value"), 0)
            'inventory
            cls.inventory_acc_id = IsNull(dst.Tables(0).Select("branch_master_id=" & branch_master_id & " and sys_parameter_id=12")(0)("value"), 0)

            'purchase
            cls.purchase_acc_id = IsNull(dst.Tables(0).Select("branch_master_id=" & branch_master_id & " and sys_parameter_id=13")(0)("value"), 0)

            ' A mode of 0, from a null or zero value, stops here with a prompt to set the
            ' parameter.
            If cls.closing_inventory_period_id = 0 Then
                MsgBox("Please,select closing inventory period parameters !")
                Return Nothing
            Else
                ' Mode 1 needs the purchase and inventory accounts, and mode 2 needs the cost of
                ' sales and inventory accounts. Any other nonzero mode is returned without account
                ' checks.
                Select Case cls.closing_inventory_period_id
                    Case 1 'periodic inventory
                        If cls.purchase_acc_id = 0 Then
                            MsgBox("Please,select purchase account for current branch from account parameters !")
                            Return Nothing
                        ElseIf cls.inventory_acc_id = 0 Then
                            MsgBox("Please,select inventory account for current branch from account parameters !")
                            Return Nothing
                        End If
                    Case 2 'perapetual inventory
                        If cls.cost_of_sales_acc_id = 0 Then
                            MsgBox("Please,select cost of sales account for current branch from account parameters !")
                            Return Nothing
                        ElseIf cls.inventory_acc_id = 0 Then
                            MsgBox("Please,select inventory account for current branch from account parameters !")
                            Return Nothing
                        End If
                End Select
            End If
            Return cls
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function
#End Region

#Region "Update data"

    ''' <summary>
    ''' A supplier counts as credit when its combo row has an account_id above 0. A null account_id,
    ''' or no selected supplier, counts as cash. The result drives the Credit/Cash label, the
    ''' balance check at posting and the journal branch taken.
    ''' </summary>
    Public Function Check_credit_supplier() As Boolean
        If Not IsNothing(cmb_supplier.SelectedItem) Then
            If IsNull(cmb_supplier.SelectedItem("account_id"), 0) > 0 Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Checks run in order and stop at the first failure, focusing the control at fault. The rate
    ''' text is compared with 0 by implicit conversion. Only a post ("p") adds the balance rule: a
    ''' nonzero balance is accepted only for a credit supplier. E.g. total 1000, payments 950 and
    ''' discount 50 give balance 0, which passes for any supplier; a balance of 100 passes only for
    ''' a credit supplier.
    ''' </summary>
    Public Function Valid_doc(ByVal doc_status As String) As Boolean
        If IsNothing(cmb_currency.SelectedValue) Then
            MsgBox("Please,select currency !")
            cmb_currency.Focus()
            Return False
        ElseIf txt_rate.Text = "" Then
            MsgBox("Please,enter currency rate !")
            txt_rate.Focus()
            Return False
        ElseIf txt_rate.Text <= 0 Then
            MsgBox("Please,enter currency rate !")
            txt_rate.Focus()
            Return False
        ElseIf doc_status = "p" Then 'check if amount if greater than 0 if status type is post
            'check if supplier types is credit
            If IsNull(txt_balance.Text, "") <> 0 Then
                If Not Check_credit_supplier() Then
                    MsgBox("Sorry ,This supplier is not credit ! , please check invoice amount and balance")
                    Return False
                End If
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Saves the form as one transaction. The header goes first so its procedure can return doc_id
    ''' and doc_ref; details and payments follow, keyed by those values; a post then adds the
    ''' journal and the stock on hand. doc_status "o" comes from the save button and "p" from the
    ''' post button. Connect must already be open, because BeginTransaction is called on it
    ''' directly. After the commit the invoice is reloaded from the database.
    ''' </summary>
    Public Sub update_purchase_invoice(ByVal doc_status As String)
        Try
            If Not Valid_doc(doc_status) Then
                Exit Sub
            End If
            ' Captured before the save because the header procedure's output replaces doc_id.
            Dim new_doc As Boolean = True
            If doc_id = 0 Then
                new_doc = True
            Else
                new_doc = False
            End If
            doc_ref = txt_doc_ref.Text

            SqlConnection.ClearAllPools()
            Dim cmd As SqlCommand = Connect.CreateCommand()
            cmd.CommandType = CommandType.StoredProcedure
            ' Every later command of this save, including those in the helpers and in the journal
            ' object, must carry this transaction. SqlClient rejects a command on a connection
            ' with a pending local transaction unless the command is enlisted in it.
            myTrans = Connect.BeginTransaction
            cmd.Connection = Connect
            cmd.Transaction = myTrans
            cmd.CommandText = "update_pinv" 'name of stored procedure
            ' doc_ref and doc_id are input-output. The current values go in (0 and the reference
            ' box text for a new invoice), and the procedure's values come back and are read right
            ' after execution.
            cmd.Parameters.Add("@doc_ref", SqlDbType.VarChar, 50).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@doc_ref").Value = doc_ref
            cmd.Parameters.Add("@doc_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@doc_id").Value = doc_id
            cmd.Parameters.Add("@document_type_id", document_type_id)
            ' The date is sent as text in date_frmt, not as a DateTime value.
            cmd.Parameters.Add("@doc_date", Format(dt_doc_date.Value, date_frmt))
            cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
            cmd.Parameters.Add("@from_doc_ref", from_doc_ref)
            cmd.Parameters.Add("@doc_description", txt_description.Text)
            cmd.Parameters.Add("@emp_id", login_emp_id)
            cmd.Parameters.Add("@status", doc_status)
            cmd.Parameters.Add("@supp_ref", txt_supp_ref.Text)
            cmd.Parameters.Add("@supplier_id", cmb_supplier.SelectedValue)
            ' Discount and rate are passed as the box text, not as parsed numbers.
            cmd.Parameters.Add("@total_discount", txt_doc_discount.Text)
            cmd.Parameters.Add("@currency_id", cmb_currency.SelectedValue)
            cmd.Parameters.Add("@currency_rate", txt_rate.Text)
            cmd.ExecuteNonQuery()

            ' From here on the local doc_id and doc_ref are the stored ones, and the detail,
            ' payment and journal calls all rely on them.
            doc_ref = cmd.Parameters("@doc_ref").Value
            doc_id = cmd.Parameters("@doc_id").Value
            'details
            delete_purchase_details(cmd, doc_id)
                For Each r As DataRow In dst_doc.Tables("details").Rows
                    myTrans.Save("update")
                    update_purchase_details(cmd, r, doc_id, doc_ref)
                Next
            ' A savepoint named "update" is set between stages. A named Rollback returns to the
            ' most recent savepoint of that name, while the helpers' unnamed Rollback undoes the
            ' whole transaction.
            myTrans.Save("update")
            delete_pu_payment_voucher(cmd, doc_id)
            For Each r As DataRow In dst_doc.Tables("payment").Rows
                update_pu_payment_voucher(cmd, r, doc_id, doc_ref)
            Next
            myTrans.Save("update")
            ' Only a post books accounts and stock; a plain save ends after the rows are written.
            If doc_status = "p" Then
                Dim clsParamter As New invnetory_parameteres
                clsParamter = get_inventory_parameters(cmd, company_master_id, cmb_branch_master.SelectedValue)
                ' Nothing means a setting was missing or unreadable, and get_inventory_parameters
                ' has already shown the prompt or error.
                If IsNothing(clsParamter) Then
                    myTrans.Rollback("update")
                    MsgBox("The operation was canceled")
                    Exit Sub
                End If
                ' Mode 1 builds journal entries from the purchase total and the payment rows.
                Select Case clsParamter.closing_inventory_period_id
                    ' The purchase account entry carries total buy price less discount, e.g.
                    ' 1000 - 50 = 950, in the first amount argument, at rate 1: update_grid has
                    ' already converted the total by the invoice rate. Payment entries use the
                    ' second amount argument with each row's own currency and rate.
                    Case 1 'periodic inventory
                        '--journal--
                        Dim clsJournal As New journal_ledger(Connect, myTrans, cmd, pos_id, login_emp_id, company_master_id, _
                                             cmb_branch_master.SelectedValue, 0, CDate(Format(dt_doc_date.Value, date_frmt)), txt_description.Text, document_type_id, doc_id, doc_ref)
                        'add purchase account
                        clsJournal.add_journal(clsParamter.purchase_acc_id, (IsNull(txt_total_buy_price.Text, 0) - IsNull(txt_doc_discount.Text, 0)), 0, cmb_currency.SelectedValue, 1, txt_description.Text)
                        'if the supplier isn't credit
                        If Not Check_credit_supplier() Then
                            ' A cash supplier cannot be posted without payment rows. The user is
                            ' moved to the payment tab and the post is abandoned.
                            If dst_doc.Tables("payment").Rows.Count = 0 Then
                                TabPage2.Show()
                                TabControl1.SelectTab(TabPage2)
                                MsgBox("Please,enter payment details first")
                                myTrans.Rollback("update")
                                MsgBox("The operation was canceled")

                                Exit Sub
                            Else
                                'add payment types
                                For Each r As DataRow In dst_doc.Tables("payment").Rows
                                    clsJournal.add_journal(r("acc_id"), 0, r("amount"), r("currency_id"), r("rate"), txt_description.Text)
                                Next
                            End If
                        Else
                            ' Credit supplier: payments go in as for a cash supplier, then if
                            ' check_total reports the entries unbalanced, the supplier's own
                            ' account takes get_diff_amount (already converted) at rate 1.
                            For Each r As DataRow In dst_doc.Tables("payment").Rows
                                clsJournal.add_journal(r("acc_id"), 0, r("amount"), r("currency_id"), r("rate"), txt_description.Text)
                            Next
                            If Not clsJournal.check_total Then
                                clsJournal.add_journal(cmb_supplier.SelectedItem("account_id"), 0, clsJournal.get_diff_amount, cmb_currency.SelectedValue, 1, txt_description.Text)
                            End If
                        End If
                        'close all loop and update journal and account ledger
                        If Not clsJournal.Update_acc_journal_ledger() Then
                            myTrans.Rollback("update")
                            MsgBox("The operation was canceled")
                            Exit Sub
                        End If
                    Case 2 'perapetual inventory

                End Select
                'update inventory on hand
                update_pinv_on_hand(cmd, doc_id)
            End If


            ' Nothing is durable until this commit. Any earlier Exit Sub or exception leaves the
            ' transaction uncommitted, and the Finally block disposes it.
            myTrans.Commit()
            txt_doc_ref.Text = doc_ref
            If new_doc Then
                MsgBox("Operation was successfully (Create New Document)")
            Else
                MsgBox("Operation was successfully (Update Current Document)")

            End If

            ' Reloads by the stored reference and id, so dst_doc holds database ids and "old"
            ' statuses instead of the local ones.
            select_Pinv(doc_ref, doc_id)
        Catch ex As Exception
            ' doc_id and doc_ref are cleared because any values the header call returned belonged
            ' to the failed transaction. Helper methods may already have shown their own message
            ' and rolled back before rethrowing.
            Try
2:              doc_id = 0
                doc_ref = ""
                myTrans.Dispose()
                MsgBox(ex.Message)
            Catch se As SqlException
                doc_id = 0
                doc_ref = ""
                MsgBox(ex.Message)
            End Try
        Finally
            If Not IsNothing(myTrans) Then myTrans.Dispose()
        End Try
    End Sub
    Public Sub get_document_info()
        Try
            ' Reads system parameter 9 for the company and the module's branch_master_id (not the
            ' branch chosen in the combo) and keeps the value from the first row. An empty result
            ' throws at Rows(0), and the catch shows the error.
            Dim clsp As New SqlCommand("get_sys_parameter_value", Connect)
            clsp.CommandType = CommandType.StoredProcedure
            clsp.Parameters.Add("@company_master_id", company_master_id)
            clsp.Parameters.Add("@branch_master_id", branch_master_id)
            clsp.Parameters.Add("@sys_parameter_id", 9)
            Dim dsp As New DataSet
            Dim dap As New SqlDataAdapter(clsp)
            dap.Fill(dsp, "get_sys_parameter_value")
            payment_voucher_account_id = IsNull(dsp.Tables(0).Rows(0)("value"), 0)
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Writes one detail row through update_pinv_details on the shared transaction. The command
    ''' keeps the StoredProcedure type set by update_purchase_invoice. Rows with status "new" send
    ''' tran_id 0, because their tran_id came from get_new_tran_id and exists only in the grid;
    ''' "old" rows send their stored id. Currency and rate come from the header controls, not from
    ''' the row. Any failure rolls back the whole transaction and rethrows, so the caller stops.
    ''' </summary>
    Public Sub update_purchase_details(ByVal cmd As SqlCommand, ByVal dr As DataRow, ByVal doc_id As Integer, ByVal doc_ref As String)
        Try
            myTrans.Save("update")

            cmd.Parameters.Clear()

            cmd.CommandText = "update_pinv_details"

            If dr("status") = "new" Then
                cmd.Parameters.Add("@tran_id", 0)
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
            cmd.Parameters.Add("@buy_price", dr("buy_price"))
            cmd.Parameters.Add("@qty", dr("qty"))
            cmd.Parameters.Add("@currency_id", cmb_currency.SelectedValue)
            cmd.Parameters.Add("@currency_rate", txt_rate.Text)
            cmd.Parameters.Add("@net_price", dr("net_price"))
            cmd.Parameters.Add("@basic_unit_master_id", dr("basic_unit_master_id"))
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Writes one payment row the same way: id 0 for "new" rows and the stored id for "old" ones.
    ''' Unlike detail rows, each payment sends its own currency and rate. Any failure rolls back the
    ''' whole transaction and rethrows.
    ''' </summary>
    Public Sub update_pu_payment_voucher(ByVal cmd As SqlCommand, ByVal dr As DataRow, ByVal doc_id As Integer, ByVal doc_ref As String)
        Try

            cmd.Parameters.Clear()

            cmd.CommandText = "update_pu_payment_voucher"

            If dr("status") = "new" Then
                cmd.Parameters.Add("@id", 0)
            Else
                cmd.Parameters.Add("@id", dr("id"))
            End If
            cmd.Parameters.Add("@payment_voucher_no", dr("payment_voucher_no"))
            cmd.Parameters.Add("@doc_id", doc_id)
            cmd.Parameters.Add("@doc_ref", doc_ref)
            cmd.Parameters.Add("@acc_id", dr("acc_id"))
            cmd.Parameters.Add("@currency_id", dr("currency_id"))
            cmd.Parameters.Add("@rate", dr("rate"))
            cmd.Parameters.Add("@cheque_ref", dr("cheque_ref"))
            cmd.Parameters.Add("@cheque_date", dr("cheque_date"))
            cmd.Parameters.Add("@paytype", dr("paytype"))
            cmd.Parameters.Add("@amount", dr("amount"))
            cmd.Parameters.Add("@emp_id", login_emp_id)
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Joins the tran_id of each "old" detail row into a comma list; e.g. old 5, new 9 and old 7
    ''' give "5,7". The list is built in the function's own return variable, which starts as
    ''' Nothing, so with no "old" rows the result is Nothing. Rows removed from the grid are gone
    ''' from the table after AcceptChanges and are never listed.
    ''' </summary>
    Public Function get_purchase_details_tran_id_array() As String
        'loop into all over details and select old tran id for new array
        For Each r As DataRow In dst_doc.Tables("details").Rows
            If r("status") = "old" Then
                If IsNothing(get_purchase_details_tran_id_array) Then
                    get_purchase_details_tran_id_array = r("tran_id")
                Else
                    get_purchase_details_tran_id_array = get_purchase_details_tran_id_array & "," & r("tran_id")
                End If
            End If
        Next
    End Function
    ''' <summary>
    ''' Same as the detail list but over payment ids. The result is Nothing when no payment row is
    ''' "old".
    ''' </summary>
    Public Function get_pu_payment_voucher_id_array() As String
        'loop into all over details and select old tran id for new array
        For Each r As DataRow In dst_doc.Tables("payment").Rows
            If r("status") = "old" Then
                If IsNothing(get_pu_payment_voucher_id_array) Then
                    get_pu_payment_voucher_id_array = r("id")
                Else
                    get_pu_payment_voucher_id_array = get_pu_payment_voucher_id_array & "," & r("id")
                End If
            End If
        Next
    End Function
    ''' <summary>
    ''' Sends the invoice id with the ids of the surviving stored detail rows, so the procedure can
    ''' delete the rest. With no "old" rows it sends 0 instead of Nothing.
    ''' </summary>
    Public Sub delete_purchase_details(ByVal cmd As SqlCommand, ByVal doc_id As String)
        Try
            'create string with all (id_array) of detail to delete those continue in array
            'if array is null then delete all

            Dim purchase_details_tran_id_array As String = get_purchase_details_tran_id_array()

            cmd.Parameters.Clear()
            cmd.CommandText = "delete_purchase_details"
            cmd.Parameters.Add("@doc_id", doc_id)
            If IsNothing(purchase_details_tran_id_array) Then
                cmd.Parameters.Add("@purchase_details_tran_id_array", 0)
            Else
                cmd.Parameters.Add("@purchase_details_tran_id_array", purchase_details_tran_id_array)
            End If
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for payments: it sends the surviving payment ids, or 0 when there are none,
    ''' with the invoice id. Failure rolls back the whole transaction and rethrows.
    ''' </summary>
    Public Sub delete_pu_payment_voucher(ByVal cmd As SqlCommand, ByVal doc_id As Integer)
        Try
            'create string with all (id_array) of detail to delete those continue in array
            'if array is null then delete all

            Dim pu_payment_voucher_id_array As String = get_pu_payment_voucher_id_array()

            cmd.Parameters.Clear()
            cmd.CommandText = "delete_pu_payment_voucher"
            cmd.Parameters.Add("@doc_id", doc_id)
            If IsNothing(pu_payment_voucher_id_array) Then
                cmd.Parameters.Add("@pu_payment_voucher_id_array", 0)
            Else
                cmd.Parameters.Add("@pu_payment_voucher_id_array", pu_payment_voucher_id_array)
            End If
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
            Throw
        End Try
    End Sub
#End Region

#Region "CRUD"

    ''' <summary>
    ''' Resets the form to a blank invoice. select_Pinv("", 0) reloads empty tables from the
    ''' procedure so the grids keep their columns. doc_id is zeroed first because select_Pinv only
    ''' sets it when a header row comes back.
    ''' </summary>
    Public Sub clear_document()
        doc_id = 0
        dst_doc = New DataSet
        txt_doc_ref.Text = ""
        txt_description.Text = ""
        select_Pinv("", 0)
        cmb_supplier.SelectedValue = 0
        cmb_branch_master.SelectedValue = branch_master_id
        update_grid()
        btn_post.Enabled = True
    End Sub

    ''' <summary>
    ''' Loads an invoice by id and reference and binds it. The procedure must return four result
    ''' sets in this order: header, details, units and payment. The last three are renamed because
    ''' other methods look them up by those names. The doc_id argument hides the field, hence
    ''' Me.doc_id. When no header row comes back, the controls keep their values but the grids still
    ''' bind to the returned tables.
    ''' </summary>
    Public Sub select_Pinv(ByVal doc_ref As String, ByVal doc_id As Integer)
        Try
            dst_doc = New DataSet
            Dim procedure_name As String = "load_purchase_header_pinv"
            Dim cls As New SqlCommand(procedure_name, Connect)
            cls.CommandType = CommandType.StoredProcedure
            cls.Parameters.Add("@doc_id", doc_id)
            cls.Parameters.Add("@doc_ref", doc_ref)
            Dim da As New SqlDataAdapter(cls)
            da.Fill(dst_doc, procedure_name)
            dst_doc.Tables(1).TableName = "details"
            dst_doc.Tables(2).TableName = "units"
            dst_doc.Tables(3).TableName = "payment"
            If dst_doc.Tables("load_purchase_header_pinv").Rows.Count > 0 Then
                With dst_doc.Tables("load_purchase_header_pinv").Rows(0)
                    Me.doc_id = .Item("doc_id")
                    txt_doc_ref.Text = IsNull(.Item("doc_ref"), "")
                    ' A null or non-date doc_date leaves the date picker unchanged.
                    If IsDate(.Item("doc_date")) Then dt_doc_date.Value = .Item("doc_date")
                    txt_doc_discount.Text = Format(IsNull(.Item("total_discount"), 0), currency_format)
                    txt_description.Text = IsNull(.Item("doc_description"), "")
                    from_doc_ref = IsNull(.Item("from_doc_ref"))
                    from_doc_type = IsNull(.Item("from_doc_type"), 0)
                    txt_doc_discount.Text = IsNull(.Item("total_discount"), 0)
                    cmb_supplier.SelectedValue = IsNull(.Item("supplier_id"), 0)
                    txt_supp_ref.Text = IsNull(.Item("supp_ref"), "")
                    cmb_branch_master.SelectedValue = IsNull(.Item("branch_master_id"), branch_master_id)
                    cmb_currency.SelectedValue = IsNull(.Item("currency_id"), 0)
                    ' The rate last: picking the currency puts that currency's stored rate in txt_rate.
                    txt_rate.Text = IsNull(.Item("currency_rate"), 0)
                    ' A posted invoice ("p") disables posting. Any other status, or null, enables
                    ' it.
                    If IsNull(.Item("status"), "o") = "p" Then
                        btn_post.Enabled = False
                    Else
                        btn_post.Enabled = True
                    End If
                End With
            End If
            dg_po_details.DataSource = dst_doc
            dg_po_details.DataMember = "details"
            ' All columns are hidden and made read-only first; then only the display columns and
            ' the editable qty, buy_price and net_price are opened. A column name that does not
            ' exist makes Columns(...) return Nothing, and the catch reports the error.
            For Each column As DataGridViewColumn In dg_po_details.Columns
                column.Visible = False
                column.ReadOnly = True
            Next
            dg_po_details.Columns("factor").Visible = True
            dg_po_details.Columns("barcode").Visible = True
            dg_po_details.Columns("qty").Visible = True
            dg_po_details.Columns("qty").ReadOnly = False
            dg_po_details.Columns("qty").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)

            dg_po_details.Columns("buy_price").Visible = True
            dg_po_details.Columns("buy_price").ReadOnly = False
            dg_po_details.Columns("buy_price").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)
            dg_po_details.Columns("buy_price").InheritedStyle.Format = Format(0, currency_format)

            dg_po_details.Columns("net_price").Visible = True
            dg_po_details.Columns("net_price").ReadOnly = False
            dg_po_details.Columns("net_price").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)
            dg_po_details.Columns("net_price").InheritedStyle.Format = Format(0, currency_format)
            If Selected_Language = "arabic" Then
                dg_po_details.Columns("item_master_ar_name").Visible = True
                dg_po_details.Columns("unit_master_ar_name").Visible = True
            Else
                dg_po_details.Columns("item_master_en_name").Visible = True
                dg_po_details.Columns("unit_master_en_name").Visible = True
            End If
            ' Payment columns are all hidden; then rate, the cheque fields, amount and the account
            ' and currency names for the current language are shown.
            dg_payment.DataSource = dst_doc
            dg_payment.DataMember = "payment"
            For Each c As DataGridViewColumn In dg_payment.Columns
                c.Visible = False
            Next
            dg_payment.Columns("rate").Visible = True
            dg_payment.Columns("cheque_ref").Visible = True
            dg_payment.Columns("cheque_date").Visible = True
            dg_payment.Columns("amount").Visible = True
            If Selected_Language = "arabic" Then
                dg_payment.Columns("acc_ar_name").Visible = True
                dg_payment.Columns("currency_ar_name").Visible = True
            Else
                dg_payment.Columns("acc_name").Visible = True
                dg_payment.Columns("currency_en_name").Visible = True
            End If
            ' The totals are recomputed from the newly bound tables.
            update_grid()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Grid"
    ''' <summary>
    ''' Recomputes the footer totals from dst_doc and txt_rate, and runs after every change to rows,
    ''' rate or payments. Each detail row adds buy_price * qty * invoice rate; e.g. 10 * 5 at rate 2
    ''' adds 100. Payments add amount * their own rate, split by paytype 1 (cash) and 2 (cheque);
    ''' other paytypes are not counted.
    ''' </summary>
    Public Sub update_grid()
        Dim sum_total_price As Decimal
        Dim total_qty As Decimal
        Dim total_cash_payment As Decimal 'this will hold total cash when get from payment grid
        Dim total_cheque_payment As Decimal 'this will hold total cheque when get from payment grid
        'compute total_price
        For Each r As DataRow In dst_doc.Tables("details").Rows
            'compute the summation of buy price by qty 
            sum_total_price += (IsNull(r("buy_price"), 0) * IsNull(r("qty"), 0)) * IsNull(txt_rate.Text, 0)
            total_qty += IsNull(r("qty"), 0)
        Next
        txt_total_buy_price.Text = Format(sum_total_price, currency_format)
        txt_total_qty.Text = total_qty
        'compute total_cash and total_cheque
        For Each r As DataRow In dst_doc.Tables("payment").Rows
            'if cash
            If r("paytype") = 1 Then
                total_cash_payment += IsNull(r("amount"), 0) * IsNull(r("rate"), 0)
            End If
            'if cheque
            If r("paytype") = 2 Then
                total_cheque_payment += IsNull(r("amount"), 0) * IsNull(r("rate"), 0)
            End If
        Next
        txt_total_cash.Text = Format(total_cash_payment, currency_format)
        txt_total_cheque.Text = Format(total_cheque_payment, currency_format)
        ' Balance = total - payments - discount; with total 1000, cash 300, cheque 200 and
        ' discount 50 it is 450. The discount is not multiplied by the rate, and the total is read
        ' back from its formatted text.
        txt_balance.Text = Format(txt_total_buy_price.Text - (total_cheque_payment + total_cash_payment) - IsNull(txt_doc_discount.Text, 0), currency_format)
    End Sub
#End Region

    ''' <summary>
    ''' Nothing runs in design mode. clear_document runs first so dst_doc exists before
    ''' Fill_currency changes txt_rate, because the TextChanged handler calls update_grid.
    ''' </summary>
    Private Sub frm_pu_inv_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        If Not Me.DesignMode Then
            clear_document()
            load_branch_master()
            load_supplier_master()
            Fill_currency()
            get_document_info()
        End If
    End Sub

#Region "Sub Details Save"

    ''' <summary>
    ''' Returns one more than the largest tran_id among the detail rows, so new rows get unique
    ''' local ids. With no rows the return variable stays 0 and the result is 1. E.g. tran_ids 3 and
    ''' 7 give 8.
    ''' </summary>
    Public Function get_new_tran_id() As Integer
        For Each r As DataRow In dst_doc.Tables("details").Rows
            If r("tran_id") > get_new_tran_id Then
                get_new_tran_id = r("tran_id")
            End If
        Next
        Return get_new_tran_id + 1
    End Function

    'Add item to Details grid
    Public Sub Add_Item(ByVal item_master_en_name As String, ByVal item_master_ar_name As String, ByVal unit_master_en_name As String, ByVal unit_master_ar_name As String, ByVal barcode As String, ByVal qty As Decimal, ByVal tran_id As Integer, _
                        ByVal item_master_id As Integer, ByVal barcode_master_id As Integer, ByVal unit_master_id As Integer, ByVal buy_price As Decimal, ByVal factor As Decimal, ByVal from_tran_id As Integer, ByVal status As String, ByVal basic_unit_master_id As Integer)
        ' Rows.Add() with no values appends a row with column defaults, which is then filled in.
        ' net_price is not set here, so it keeps that default until the row is edited.
        Dim dr As DataRow
        dr = dst_doc.Tables("details").Rows.Add()
        dr("basic_unit_master_id") = basic_unit_master_id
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
        dr("buy_price") = buy_price
        dr("factor") = factor

        dr("status") = status
        dr("from_tran_id") = from_tran_id
    End Sub

    ''' <summary>
    ''' Opens the item picker. On OK with a selection, the item is appended as a "new" row with buy
    ''' price 0 and from_tran_id 0. AcceptChanges marks the table unchanged, because the status
    ''' column tracks row state instead. The grid then scrolls to the last row's qty cell and starts
    ''' editing it.
    ''' </summary>
    Private Sub btn_sub_add_Click(sender As System.Object, e As System.EventArgs) Handles btn_sub_add.Click
        Try
            Dim add_item As New frm_add_item
            add_item.load_units_master()
            If add_item.ShowDialog = Windows.Forms.DialogResult.OK Then
                If Not IsNothing(add_item.selected_record) Then
                    Dim new_tran_id As Integer = get_new_tran_id() 'get new transaction id
                    Me.Add_Item(add_item.selected_record.Cells("item_master_en_name").Value, IsNull(add_item.selected_record.Cells("item_master_ar_name").Value, ""), add_item.cmb_unit_master.SelectedItem.row("unit_master_en_name"), add_item.cmb_unit_master.SelectedItem.row("unit_master_ar_name"), IsNull(add_item.selected_record.Cells("barcode").Value, ""), add_item.txt_qty.Text, new_tran_id, IsNull(add_item.selected_record.Cells("item_master_id").Value, ""), CInt(IsNull(add_item.selected_record.Cells("barcode_master_id").Value, 0)), add_item.cmb_unit_master.SelectedValue, 0, add_item.txt_factor.Text, 0, "new", add_item.selected_record.Cells("basic_unit_id").Value)
                    dst_doc.AcceptChanges()
                    dg_po_details.Refresh()
                    dg_po_details.FirstDisplayedCell = dg_po_details.Rows(dg_po_details.Rows.Count - 1).Cells("qty")
                    dg_po_details.BeginEdit(False)
                    update_grid()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the company's currencies for the module's branch. Each row must carry currency_rate,
    ''' because cmb_currency_SelectedIndexChanged copies it into txt_rate.
    ''' </summary>
    Sub Fill_currency()
        Try
            Dim added_Conn As New SqlConnection
            added_Conn = Connect
            Dim procedure_name As String = "load_sys_company_currency"
            Dim clsCurrency As New SqlCommand(procedure_name, added_Conn)
            clsCurrency.CommandType = CommandType.StoredProcedure
            clsCurrency.Parameters.Add("@company_master_id", company_master_id)
            clsCurrency.Parameters.Add("@branch_master_id", branch_master_id)
            Dim dsCurrency As New DataSet
            Dim daCurrency As New SqlDataAdapter(clsCurrency)
            daCurrency.Fill(dsCurrency, procedure_name)
            cmb_currency.DataSource = dsCurrency.Tables(procedure_name)
            If Selected_Language = "arabic" Then
                cmb_currency.DisplayMember = "currency_ar_name"
            Else
                cmb_currency.DisplayMember = "currency_en_name"
            End If
            cmb_currency.ValueMember = "currency_id"
            ' Selecting index 1 and then 0 makes SelectedIndexChanged fire for the first currency
            ' even if binding already left index 0 selected, so txt_rate is filled. With one
            ' currency only 0 is set; with none, the assignment throws and the catch shows the
            ' error.
            If cmb_currency.Items.Count > 1 Then
                cmb_currency.SelectedIndex = 1
                cmb_currency.SelectedIndex = 0
            Else
                cmb_currency.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub btn_sub_delete_Click(sender As System.Object, e As System.EventArgs) Handles btn_sub_delete.Click
        If Not IsNothing(dg_po_details.CurrentRow) Then
            If MsgBox("Are you sure you want to remove selected item from Purchase Invoice ?", MsgBoxStyle.YesNo) = DialogResult.Yes Then
                ' The bound row's DataRow is deleted (Mono's grid, told to remove the row, drops
                ' only its own); the current cell is let go first, so the edit Add opened is not
                ' written into the next line. The removed row is no longer listed as "old", so the
                ' next save's delete drops it from the database.
                Dim removed_row = dg_po_details.CurrentRow.DataBoundItem
                dg_po_details.CurrentCell = Nothing
                removed_row.Delete()
                dst_doc.AcceptChanges()
                dg_po_details.Refresh()
                update_grid()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Saving keeps the invoice open with status "o"; posting is done from btn_post.
    ''' </summary>
    Private Sub btn_update_record_Click(sender As System.Object, e As System.EventArgs) Handles btn_update_record.Click
        If MsgBox("Are you sure you want to save ?", MsgBoxStyle.YesNo) = DialogResult.Yes Then
            update_purchase_invoice("o")
        End If
    End Sub

    Private Sub btn_clear_record_Click(sender As System.Object, e As System.EventArgs) Handles btn_clear_record.Click
        clear_document()
    End Sub

    ''' <summary>
    ''' Keeps qty, buy_price and net_price consistent after an edit. Editing net_price sets
    ''' buy_price = net / qty to six decimals; e.g. 100 / 3 = 33.333333. Editing buy_price or qty
    ''' sets net_price = buy_price * qty in currency_format. The edit is then committed, the changes
    ''' accepted and the totals recomputed.
    ''' </summary>
    Private Sub dg_lpo_details_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dg_po_details.CellEndEdit
        'Change qty by price
        Select Case dg_po_details.Columns(e.ColumnIndex).Name
            Case "net_price"
                dg_po_details.Rows(e.RowIndex).Cells("buy_price").Value = Format((IsNull(dg_po_details.Rows(e.RowIndex).Cells("net_price").Value, 0) / dg_po_details.Rows(e.RowIndex).Cells("qty").Value), "0.000000")

            Case "buy_price"
                dg_po_details.Rows(e.RowIndex).Cells("net_price").Value = Format((dg_po_details.Rows(e.RowIndex).Cells("buy_price").Value * dg_po_details.Rows(e.RowIndex).Cells("qty").Value), currency_format)

            Case "qty"

                dg_po_details.Rows(e.RowIndex).Cells("net_price").Value = Format((dg_po_details.Rows(e.RowIndex).Cells("buy_price").Value * dg_po_details.Rows(e.RowIndex).Cells("qty").Value), currency_format)

        End Select
        dg_po_details.EndEdit()
        dst_doc.AcceptChanges()
        update_grid()
    End Sub

    ''' <summary>
    ''' Opens the search dialog for this document type and loads the chosen invoice by its reference
    ''' and id.
    ''' </summary>
    Private Sub btn_find_record_Click(sender As System.Object, e As System.EventArgs) Handles btn_find_record.Click
        Dim find_purchase_doc As New frm_find_purchase_doc
        find_purchase_doc.document_type_id = document_type_id
        If find_purchase_doc.ShowDialog = Windows.Forms.DialogResult.OK Then
            select_Pinv(find_purchase_doc.selected_record.Cells("doc_ref").Value, find_purchase_doc.selected_record.Cells("doc_id").Value)
        End If
    End Sub
#End Region

    Public Sub load_supplier_master()
        Try
            Dim procedure_name As String = "load_pu_supplier_master"
            Dim cls As New SqlCommand(procedure_name, Connect)
            cls.CommandType = CommandType.StoredProcedure
            cls.Parameters.Add("@active", 1)
            Dim da As New SqlDataAdapter(cls)
            Dim ds As New DataSet
            da.Fill(ds, procedure_name)
            cmb_supplier.DataSource = ds.Tables(procedure_name)
            If Selected_Language = "arabic" Then
                cmb_supplier.DisplayMember = "supplier_name_ar"
            Else
                cmb_supplier.DisplayMember = "supplier_name_en"
            End If
            cmb_supplier.ValueMember = "supplier_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The supplier list is reloaded after the master dialog closes, and that can change the
    ''' selection, so the previous supplier id is put back. A non-numeric selection restores 0.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim temp_supplier_id As Integer
        If IsNumeric(cmb_supplier.SelectedValue) Then temp_supplier_id = cmb_supplier.SelectedValue
        Dim frm As New frm_pu_supplier_master
        frm.ShowDialog()
        load_supplier_master()
        cmb_supplier.SelectedValue = temp_supplier_id
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Dim find As New pop_find
        ' The list is reloaded after the lookup so the chosen supplier is in the combo before it
        ' is selected.
        find.Find("select supplier_id,supplier_name_en,supplier_name_ar", "pu_supplier_master", "", "", 0, New String() {"supplier_id:ID", "supplier_name_en:supplier Name", "supplier_name_ar:Other Name"})
        If find.ShowDialog = Windows.Forms.DialogResult.OK Then
            load_supplier_master()
            cmb_supplier.SelectedValue = find.DataGridRow.Cells("supplier_id").Value
        End If
    End Sub

#Region "payment"
    ''' <summary>
    ''' Returns one more than the largest numeric payment id, so local ids stay unique. Non-numeric
    ''' ids are skipped, and an empty table gives 1. E.g. ids 2 and 5 give 6.
    ''' </summary>
    Public Function get_new_payment_id() As Integer
        Try
            Dim max_id As Integer
            For Each r As DataRow In dst_doc.Tables("payment").Rows
                If IsNumeric(r("id")) Then
                    If r("id") >= max_id Then
                        max_id = CInt(r("id"))
                    End If
                End If
            Next
            max_id = max_id + 1
            get_new_payment_id = max_id
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Adds a cash payment (paytype 1) from the cash dialog, which is filled for the branch chosen
    ''' on the form. The row gets a local id, status "new" and both language names for the grid; no
    ''' cheque_date is set.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Dim cash_payment As New frm_pu_cash_payment
        cash_payment.branch_master_id = cmb_branch_master.SelectedValue
        cash_payment.Fill_currency()
        cash_payment.Fill_accounts()
        If cash_payment.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim dr As DataRow = dst_doc.Tables("payment").Rows.Add
            dr("id") = get_new_payment_id()
            dr("acc_id") = cash_payment.cmb_acc.SelectedValue
            dr("acc_name") = cash_payment.cmb_acc.SelectedItem("acc_name")
            dr("acc_ar_name") = cash_payment.cmb_acc.SelectedItem("acc_ar_name")
            dr("paytype") = 1
            dr("currency_id") = cash_payment.cmb_currency.SelectedValue
            dr("rate") = cash_payment.txt_rate.Text
            dr("amount") = cash_payment.txt_amt.Text
            dr("cheque_ref") = ""
            dr("status") = "new"
            dr("currency_en_name") = cash_payment.cmb_currency.SelectedItem("currency_en_name")
            dr("currency_ar_name") = cash_payment.cmb_currency.SelectedItem("currency_ar_name")
            dst_doc.AcceptChanges()
            dg_payment.Refresh()
            update_grid()
        End If
    End Sub

    ''' <summary>
    ''' Same as the cash button but with paytype 2, a cheque reference and a cheque date stored as
    ''' date_frmt text.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles btn_paycheque.Click
        Dim cheque_payment As New frm_pu_cheque_payment
        cheque_payment.branch_master_id = cmb_branch_master.SelectedValue
        cheque_payment.Fill_currency()
        cheque_payment.Fill_accounts()
        If cheque_payment.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim dr As DataRow = dst_doc.Tables("payment").Rows.Add

            dr("id") = get_new_payment_id()
            dr("acc_id") = cheque_payment.cmb_acc.SelectedValue
            dr("acc_name") = cheque_payment.cmb_acc.SelectedItem("acc_name")
            dr("acc_ar_name") = cheque_payment.cmb_acc.SelectedItem("acc_ar_name")
            dr("paytype") = 2
            dr("currency_id") = cheque_payment.cmb_currency.SelectedValue
            dr("rate") = cheque_payment.txt_rate.Text
            dr("amount") = cheque_payment.txt_amt.Text
            dr("cheque_ref") = cheque_payment.txt_cheque_ref.Text
            dr("cheque_date") = Format(cheque_payment.dt_cheque_date.Value, date_frmt)
            dr("currency_en_name") = cheque_payment.cmb_currency.SelectedItem("currency_en_name")
            dr("currency_ar_name") = cheque_payment.cmb_currency.SelectedItem("currency_ar_name")

            dr("status") = "new"
            dst_doc.AcceptChanges()
            dg_payment.Refresh()
            update_grid()
        End If
    End Sub

    ''' <summary>
    ''' Removes the current payment row without asking for confirmation, then recomputes the totals.
    ''' </summary>
    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        If Not IsNothing(dg_payment.CurrentRow) Then
            ' The bound row's DataRow is deleted: Mono's grid, told to remove the row, drops only
            ' its own.
            dg_payment.CurrentRow.DataBoundItem.Delete()
            dst_doc.AcceptChanges()
            dg_payment.Refresh()
            update_grid()
        End If
    End Sub

    ''' <summary>
    ''' Edits the current payment in the dialog for its paytype, prefilled from the row found by id
    ''' in the payment table. On OK the row is overwritten but its status is kept, so an "old"
    ''' payment is saved against its stored id.
    ''' </summary>
    Private Sub btn_edit_payment_Click(sender As System.Object, e As System.EventArgs) Handles btn_edit_payment.Click
        If Not IsNothing(dg_payment.CurrentRow) Then
            ' The filter is built from the cell value, so payment ids must be numeric.
            Dim dr As DataRow = dst_doc.Tables("payment").Select("id=" & dg_payment.CurrentRow.Cells("id").Value)(0)
            If Not IsNothing(dr) Then
                Select Case dr("paytype")
                    Case 1 'cash editing
                        Dim cash_payment As New frm_pu_cash_payment
                        cash_payment.branch_master_id = cmb_branch_master.SelectedValue
                        cash_payment.Fill_currency()
                        cash_payment.Fill_accounts()
                        cash_payment.cmb_acc.SelectedValue = dr("acc_id")
                        cash_payment.cmb_currency.SelectedValue = dr("currency_id")
                        cash_payment.txt_rate.Text = dr("rate")
                        cash_payment.txt_amt.Text = IsNull(dr("amount"), 0)
                        If cash_payment.ShowDialog = Windows.Forms.DialogResult.OK Then
                            dr("acc_id") = cash_payment.cmb_acc.SelectedValue
                            dr("acc_name") = cash_payment.cmb_acc.SelectedItem("acc_name")
                            dr("acc_ar_name") = cash_payment.cmb_acc.SelectedItem("acc_ar_name")
                            dr("paytype") = 1
                            dr("currency_id") = cash_payment.cmb_currency.SelectedValue
                            dr("rate") = cash_payment.txt_rate.Text
                            dr("amount") = cash_payment.txt_amt.Text
                            dr("currency_en_name") = cash_payment.cmb_currency.SelectedItem("currency_en_name")
                            dr("currency_ar_name") = cash_payment.cmb_currency.SelectedItem("currency_ar_name")

                            dst_doc.AcceptChanges()
                            dg_payment.Refresh()
                            update_grid()
                        End If
                    Case 2 'cheque ediiting
                        Dim cheque_payment As New frm_pu_cheque_payment
                        cheque_payment.branch_master_id = cmb_branch_master.SelectedValue
                        cheque_payment.Fill_currency()
                        cheque_payment.Fill_accounts()
                        cheque_payment.cmb_acc.SelectedValue = dr("acc_id")
                        cheque_payment.cmb_currency.SelectedValue = dr("currency_id")
                        cheque_payment.txt_rate.Text = dr("rate")
                        cheque_payment.txt_amt.Text = IsNull(dr("amount"), 0)
                        cheque_payment.txt_cheque_ref.Text = dr("cheque_ref")
                        cheque_payment.dt_cheque_date.Value = dr("cheque_date")
                        If cheque_payment.ShowDialog = Windows.Forms.DialogResult.OK Then
                            dr("acc_id") = cheque_payment.cmb_acc.SelectedValue
                            dr("acc_name") = cheque_payment.cmb_acc.SelectedItem("acc_name")
                            dr("acc_ar_name") = cheque_payment.cmb_acc.SelectedItem("acc_ar_name")
                            dr("paytype") = 2
                            dr("currency_id") = cheque_payment.cmb_currency.SelectedValue
                            dr("rate") = cheque_payment.txt_rate.Text
                            dr("amount") = cheque_payment.txt_amt.Text
                            dr("cheque_ref") = cheque_payment.txt_cheque_ref.Text
                            dr("cheque_date") = Format(cheque_payment.dt_cheque_date.Value, date_frmt)
                            dr("currency_en_name") = cheque_payment.cmb_currency.SelectedItem("currency_en_name")
                            dr("currency_ar_name") = cheque_payment.cmb_currency.SelectedItem("currency_ar_name")

                            dst_doc.AcceptChanges()
                            dg_payment.Refresh()
                            update_grid()
                        End If
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a payment opens the same editor as the edit button.
    ''' </summary>
    Private Sub dg_payment_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg_payment.CellDoubleClick
        btn_edit_payment_Click(sender, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Copies the selected currency's stored rate into txt_rate, which recomputes the totals. The
    ''' IsNumeric guard skips events raised while the combo is being bound, when SelectedValue is
    ''' not yet an id.
    ''' </summary>
    Private Sub cmb_currency_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmb_currency.SelectedIndexChanged
        If IsNumeric(cmb_currency.SelectedValue) Then
            txt_rate.Text = cmb_currency.SelectedItem("currency_rate")
        End If
    End Sub

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        If Not IsNothing(cmb_currency.SelectedValue) Then
            Dim currency_id As Integer = cmb_currency.SelectedValue
        End If
    End Sub

    ''' <summary>
    ''' Posting saves with status "p", which adds the balance rule, the journal and the stock
    ''' update.
    ''' </summary>
    Private Sub ToolStripButton1_Click_1(sender As System.Object, e As System.EventArgs) Handles btn_post.Click
        If MsgBox("are you sure you want to post current document to account?", MsgBoxStyle.YesNo) = DialogResult.Yes Then
            update_purchase_invoice("p")
        End If
    End Sub

    ''' <summary>
    ''' Runs update_pinv_on_hand for the saved invoice on the caller's command and transaction.
    ''' Unlike the other helpers it does not roll back itself; it only rethrows, and the caller's
    ''' catch and Finally end the transaction.
    ''' </summary>
    Sub update_pinv_on_hand(ByVal cmd As SqlCommand, ByVal doc_id As Integer)
        Try
            cmd.Parameters.Clear()
            cmd.CommandText = "update_pinv_on_hand"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@doc_id", doc_id)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Shows Credit or Cash by the same rule the post uses.
    ''' </summary>
    Private Sub cmb_supplier_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmb_supplier.SelectedIndexChanged
        If Check_credit_supplier() = True Then
            lbl_supp_type.Text = "Credit"
        Else
            lbl_supp_type.Text = "Cash"
        End If
    End Sub

    Private Sub dg_payment_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg_payment.CellContentClick

    End Sub

    Private Sub cmb_branch_master_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmb_branch_master.SelectedIndexChanged

    End Sub

    Private Sub txt_supp_ref_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_supp_ref.TextChanged

    End Sub

    Private Sub txt_description_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_description.TextChanged

    End Sub

    ''' <summary>
    ''' The totals depend on the invoice rate, so every rate change recomputes them, including
    ''' changes made by the currency combo.
    ''' </summary>
    Private Sub txt_rate_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_rate.TextChanged
        update_grid()
    End Sub

    Private Sub dg_po_details_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg_po_details.CellContentClick

    End Sub

    ''' <summary>
    ''' Replaces the item, unit, barcode, qty and factor of the current detail row from the item
    ''' dialog, which is prefilled from that row. buy_price, net_price, tran_id and status stay as
    ''' they were, so an "old" row is updated under its stored tran_id on the next save. Afterwards
    ''' the grid scrolls to the last row's qty cell and starts editing it.
    ''' </summary>
    Private Sub btn_edit_record_Click(sender As System.Object, e As System.EventArgs) Handles btn_edit_record.Click
        Try

            If IsNothing(dg_po_details.CurrentRow) Then
                Exit Sub
            End If

            Dim gRow As DataGridViewRow = dg_po_details.CurrentRow

            Dim edit_item As New frm_select_item_modifier
            edit_item.load_units_master()
            edit_item.txt_find.Text = gRow.Cells("item_master_en_name").Value
            edit_item.txt_factor.Text = gRow.Cells("factor").Value
            edit_item.txt_qty.Text = gRow.Cells("qty").Value
            edit_item.cmb_unit_master.SelectedValue = gRow.Cells("unit_master_id").Value

            edit_item.txt_find.Text = gRow.Cells("item_master_en_name").Value
            If edit_item.ShowDialog = Windows.Forms.DialogResult.OK Then
                If Not IsNothing(edit_item.selected_record) Then
                    gRow.Cells("item_master_en_name").Value = IsNull(edit_item.selected_record.Cells("item_master_en_name").Value, "")
                    gRow.Cells("item_master_ar_name").Value = IsNull(edit_item.selected_record.Cells("item_master_ar_name").Value, "")
                    gRow.Cells("unit_master_en_name").Value = edit_item.cmb_unit_master.SelectedItem.row("unit_master_en_name")
                    gRow.Cells("unit_master_ar_name").Value = edit_item.cmb_unit_master.SelectedItem.row("unit_master_ar_name")
                    gRow.Cells("barcode").Value = IsNull(edit_item.selected_record.Cells("barcode").Value, "")
                    gRow.Cells("qty").Value = edit_item.txt_qty.Text

                    gRow.Cells("item_master_id").Value = IsNull(edit_item.selected_record.Cells("item_master_id").Value, "")
                    gRow.Cells("barcode_master_id").Value = IsNull(edit_item.selected_record.Cells("barcode_master_id").Value, 0)
                    gRow.Cells("unit_master_id").Value = edit_item.cmb_unit_master.SelectedValue
                    gRow.Cells("factor").Value = edit_item.txt_factor.Text

                    dst_doc.AcceptChanges()
                    dg_po_details.Refresh()
                    dg_po_details.FirstDisplayedCell = dg_po_details.Rows(dg_po_details.Rows.Count - 1).Cells("qty")
                    dg_po_details.BeginEdit(False)
                    update_grid()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the image dialog modally; nothing from it is read back here.
    ''' </summary>
    Private Sub Button5_Click_1(sender As System.Object, e As System.EventArgs) Handles btn_upload_photo.Click
        Dim up As New frmgetimage
        up.ShowDialog()
    End Sub
End Class
