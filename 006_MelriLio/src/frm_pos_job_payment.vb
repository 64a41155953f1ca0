''' <summary>
''' Collection screen of an order: the cashier picks a payment type, enters the amount tendered
''' and adds it as a payment row of dst_job_order's "payment" table (the caller's DataSet), until
''' the bill is covered. Save returns OK; Save and Print also sets PrintReceipt.
''' txt_total_balance shows the change due (paid minus bill).
''' </summary>
Public Class frm_pos_job_payment
    Public re_settle As Boolean
    Public pos_job_order_type_id As Integer = 1
    Public open_drawer_master_id As Integer
    Public job_order_id As Integer
    Public PrintReceipt As Boolean
    Private _dst_job_order As DataSet

    Public Property dst_job_order As DataSet
        Get
            Return _dst_job_order
        End Get
        Set(ByVal value As DataSet)
            _dst_job_order = value
            If Not IsNothing(value) AndAlso value.Tables.Contains("payment") Then
                dg_payment.DataSource = value.Tables("payment")
            End If
        End Set
    End Property

    Private Sub frm_pos_job_payment_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            PrintReceipt = False
            Load_Payment_Types()
            txt_collect.Text = ""
            update_totals()
            txt_collect.Focus()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>The branch's payment types, with the default currency selected.</summary>
    Sub Load_Payment_Types()
        If IsNothing(dst_sys_branch_payment_type_master) OrElse dst_sys_branch_payment_type_master.Tables.Count = 0 Then Exit Sub
        Ctn_payment_types1.DataSource = dst_sys_branch_payment_type_master.Tables(0).Copy
        Ctn_payment_types1.ValueMember = "branch_payment_type_id"
        If default_language_master_id = language_master.Arabic Then
            Ctn_payment_types1.DisplayMember = "branch_payment_type_ar_name"
        Else
            Ctn_payment_types1.DisplayMember = "branch_payment_type_en_name"
        End If
        If dst_sys_branch_payment_type_master.Tables.Count > 1 AndAlso dst_sys_branch_payment_type_master.Tables(1).Rows.Count > 0 Then
            Dim def = dst_sys_branch_payment_type_master.Tables(1).Rows(0)("branch_payment_type_id")
            For Each pitem In Ctn_payment_types1.Items
                If pitem("branch_payment_type_id") = def Then
                    Ctn_payment_types1.SelectedItem = pitem
                    Exit For
                End If
            Next
        End If
    End Sub

    Function Total_Bill() As Decimal
        Return CDec(IsNull(Val(txt_total_bill.Text), 0))
    End Function

    Function Total_Paid() As Decimal
        Dim total As Decimal = 0
        If IsNothing(dst_job_order) OrElse Not dst_job_order.Tables.Contains("payment") Then Return 0
        For Each r As DataRow In dst_job_order.Tables("payment").Rows
            If r.RowState <> DataRowState.Deleted Then total += CDec(IsNull(r("paid"), 0)) * CDec(IsNull(r("payment_type_rate"), 1))
        Next
        Return total
    End Function

    Sub update_totals()
        Dim paid As Decimal = Total_Paid()
        txt_total_paid.Text = Format(paid, currency_format)
        txt_total_balance.Text = Format(paid - Total_Bill(), currency_format)
    End Sub

    ''' <summary>
    ''' Adds the amount in txt_collect (in the selected payment type's currency) as a new payment
    ''' row; its net amount is the part of the bill still open, so change is not counted as sales.
    ''' </summary>
    Function Add_Payment() As Boolean
        If Not IsNumeric(txt_collect.Text) OrElse CDec(txt_collect.Text) <= 0 Then
            MsgBox("Please,enter amount", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Return False
        End If
        If IsNothing(Ctn_payment_types1.SelectedItem) Then
            MsgBox("Please,select payment type", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Return False
        End If
        Dim pt As DataRow = Ctn_payment_types1.SelectedItem.row
        Dim rate As Decimal = CDec(IsNull(pt("payment_type_rate"), 1))
        Dim paid As Decimal = CDec(txt_collect.Text)
        Dim open_amt As Decimal = Math.Max(Total_Bill() - Total_Paid(), 0)
        Dim order As DataRow = dst_job_order.Tables("order").Rows(0)
        Dim r As DataRow = dst_job_order.Tables("payment").NewRow()
        r("branch_master_id") = order("branch_master_id")
        r("company_master_id") = order("company_master_id")
        r("status") = "new"
        r("job_order_id") = order("job_order_id")
        r("paid") = paid
        r("net_amt") = Math.Min(paid * rate, open_amt) / rate
        r("pos_shift_id") = order("pos_shift_id")
        r("emp_id") = login_emp_id
        r("branch_payment_type_id") = pt("branch_payment_type_id")
        r("acc_id") = IsNull(pt("acc_id"), 0)
        r("journal_id") = 0
        r("branch_payment_type_en_name") = IsNull(pt("branch_payment_type_en_name"), "Unknown Name")
        r("branch_payment_type_ar_name") = IsNull(pt("branch_payment_type_ar_name"), "Unknown Name")
        r("payment_type_rate") = rate
        r("assign_to") = pt("assign_to")
        r("pos_job_order_type_id") = pos_job_order_type_id
        r("open_drawer_master_id") = open_drawer_master_id
        dst_job_order.Tables("payment").Rows.Add(r)
        txt_collect.Text = ""
        update_totals()
        Return True
    End Function

    Private Sub btn_sub_add_Click(sender As Object, e As EventArgs) Handles btn_sub_add.Click
        Try
            Add_Payment()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btn_delete_payment_Click(sender As Object, e As EventArgs) Handles btn_delete_payment.Click
        If dg_payment.SelectedRows.Count > 0 AndAlso Not dg_payment.SelectedRows(0).IsNewRow Then
            ' The bound DataRow is deleted (Mono's grid, told to remove the row, drops only its own);
            ' a row added here is Added, so Delete takes it out of the table.
            dg_payment.SelectedRows(0).DataBoundItem.Delete()
            update_totals()
        End If
    End Sub

    ''' <summary>Adds what is typed, then closes with OK once the bill is covered.</summary>
    Private Function Settle() As Boolean
        If IsNumeric(txt_collect.Text) AndAlso CDec(txt_collect.Text) > 0 Then
            If Not Add_Payment() Then Return False
        End If
        If Total_Paid() < Total_Bill() Then
            MsgBox("Paid amount is less than the bill", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Return False
        End If
        Me.DialogResult = DialogResult.OK
        Return True
    End Function

    Public Sub btn_save_print_Click(sender As Object, e As EventArgs) Handles btn_save_print.Click
        Try
            PrintReceipt = True
            If Not Settle() Then PrintReceipt = False
        Catch ex As Exception
            PrintReceipt = False
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btn_save_Click(sender As Object, e As EventArgs) Handles btn_save.Click
        Try
            PrintReceipt = False
            Settle()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub MyKeys1_OkButton(frm As Form) Handles MyKeys1.OkButton
        btn_sub_add_Click(Me, EventArgs.Empty)
    End Sub

    Private Sub MyKeys1_CloseButton(frm As Form) Handles MyKeys1.CloseButton
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
