''' <summary>
''' Looks up a loyalty card by its reference and shows the card's customer, discount, validity and
''' balance before the caller accepts or cancels the dialog. Each change to the card reference box
''' reruns find_credit_customer, whether the change is typed, sent by the on-screen keypad or copied
''' from the new-customer dialog. That method clears the fields and refills them from one SQL query.
''' The keypad buttons send digits and edits to the control whose handle is held in Selected_txt,
''' which Load points at the card reference box. OK and Cancel only set DialogResult, which closes
''' the modal form.
''' </summary>
Public Class frm_select_loyalty_card_customer
    Public Bill_Amt As Decimal
    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    ''' <summary>
    ''' Resets the display before every lookup, so a reference that matches no card leaves the form
    ''' blank rather than showing the previous card.
    ''' </summary>
    Sub clear()
        txt_customer.Text = Nothing
        txt_customer.Tag = 0
        txt_amt.Text = ""
        txt_discount_perc.Text = 0
        chk_active.Checked = True
        ComboBox1.SelectedIndex = 0
        txt_used_amt.Text = 0
        txt_available_amt.Text = 0
    End Sub
    Public Sub find_credit_customer()
        Try
            clear()
            Dim ds As New DataSet
            ' The used column is a correlated subquery that sums net_amt over the customer payment
            ' rows carrying this card_ref. A card with no payments gets NULL from SUM, which is
            ' why used is read with a zero fallback below.
            Dim cmd_text As String = "SELECT     (select sum(net_amt) from pos_job_order_payment_customer where pos_job_order_payment_customer.card_ref = pos_loyalty_card_master.card_ref) as used,   dbo.pos_loyalty_card_master.card_ref, dbo.sl_customer_master.customer_id, dbo.sl_customer_master.customer_name_en, dbo.sl_customer_master.customer_name_ar, dbo.pos_loyalty_card_master.card_amt, dbo.pos_loyalty_card_master.valid_date, dbo.pos_loyalty_card_master.expire_date, dbo.pos_loyalty_card_master.disc_perc, dbo.pos_loyalty_card_master.active, dbo.pos_loyalty_card_master.gender FROM    dbo.pos_loyalty_card_master INNER JOIN                          dbo.sl_customer_master ON dbo.pos_loyalty_card_master.customer_id = dbo.sl_customer_master.customer_id    WHERE        (dbo.pos_loyalty_card_master.card_ref =@find )"
            Dim cmd As New SqlClient.SqlCommand(cmd_text, Connect)
            cmd.CommandType = CommandType.Text
            ' The typed reference is bound as a parameter, not concatenated into the query text.
            cmd.Parameters.Add("@find", txt_card_ref.Text)

            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(ds, "find_credit_customer")
            If Not IsNothing(ds) Then
                If ds.Tables.Count > 0 Then
                    ' Only the first returned row is read; when nothing matches, the fields keep
                    ' the values clear() gave them.
                    If ds.Tables(0).Rows.Count > 0 Then
                        txt_customer.Text = IsNull(ds.Tables(0).Rows(0).Item("customer_name_en"), "")
                        txt_customer.Tag = ds.Tables(0).Rows(0).Item("customer_id")
                        txt_amt.Text = IsNull(ds.Tables(0).Rows(0).Item("card_amt"), 0)
                        txt_discount_perc.Text = IsNull(ds.Tables(0).Rows(0).Item("disc_perc"), 0)
                        chk_active.Checked = IsNull(ds.Tables(0).Rows(0).Item("active"), 1)
                        dt_valid.Value = IsNull(ds.Tables(0).Rows(0).Item("valid_date"), Now)
                        dt_expire.Value = IsNull(ds.Tables(0).Rows(0).Item("expire_date"), Now)
                        txt_used_amt.Text = Format(CDec(IsNull(ds.Tables(0).Rows(0).Item("used"), 0)), currency_format)
                        ' Available balance is card_amt minus used, for example 500 minus 120
                        ' gives 380, and both values are formatted with currency_format.
                        txt_available_amt.Text = Format(CDec(IsNull(ds.Tables(0).Rows(0).Item("card_amt"), 0) - IsNull(ds.Tables(0).Rows(0).Item("used"), 0)), currency_format)
                    End If
                End If
            End If


            ds.Dispose()
            cmd.Dispose()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Runs on every keystroke, so a partly typed reference triggers its own lookup and normally
    ''' clears the form until the full reference matches.
    ''' </summary>
    Private Sub txt_find_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_card_ref.TextChanged
        find_credit_customer()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btn_clear_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_clear_record.Click
        Dim frm_new_customer As New frm_add_new_customer
        frm_new_customer.ShowDialog()
        ' Setting the card reference raises TextChanged, so the name entered in the new-customer
        ' dialog is looked up at once as a card reference.
        txt_card_ref.Text = frm_new_customer.txt_customer_name.Text
    End Sub

    Public Sub write(ByVal value)
        Try
            ' Focus must move to the target control first, because SendKeys types into whichever
            ' control has focus; the typed digit then triggers a lookup through TextChanged.
            Control.FromHandle(Selected_txt).Focus()
            My.Computer.Keyboard.SendKeys(value.ToString)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    Private Sub b0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles n0.Click
        write(0)
    End Sub

    Private Sub b1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles n1.Click
        write(1)
    End Sub

    Private Sub b2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles n2.Click
        write(2)
    End Sub

    Private Sub b3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles n3.Click
        write(3)
    End Sub

    Private Sub b4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles n4.Click
        write(4)
    End Sub

    Private Sub b5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles n5.Click
        write(5)
    End Sub

    Private Sub b6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles n6.Click
        write(6)
    End Sub

    Private Sub b7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles n7.Click
        write(7)
    End Sub

    Private Sub b8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles n8.Click
        write(8)
    End Sub

    Private Sub b9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles n9.Click
        write(9)
    End Sub

    Private Sub bc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nc.Click
        On Error Resume Next
        ' Emptying the box also raises TextChanged, which runs a lookup that finds no card and
        ' leaves the fields cleared.
        Control.FromHandle(Selected_txt).Text = ""
    End Sub

    Private Sub bd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nb.Click
        On Error Resume Next
        Control.FromHandle(Selected_txt).Focus()
        ' Backspace is sent as a keystroke after focusing, so it deletes at the target's caret
        ' position.
        SendKeys.Send("{BACKSPACE}")
    End Sub
    ''' <summary>
    ''' Window handle of the control the keypad writes into; in this file it is only set on Load, to
    ''' the card reference box.
    ''' </summary>
    Private Selected_txt As IntPtr
    Private Sub frm_select_loyalty_card_customer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Selected_txt = txt_card_ref.Handle
    End Sub
End Class
