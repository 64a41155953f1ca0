''' <summary>
''' Filter of the receipts list: date range, customer (txt_customer.Tag holds its id, picked
''' with the customer finder) and order number.
''' </summary>
Public Class frm_pos_receipt_filter
    ''' <summary>
    ''' Opens the credit-customer finder. The choice changes only on OK with a current row, so
    ''' cancelling keeps the previous customer. A null English name shows as empty text.
    ''' </summary>
    Private Sub txt_customer_DoubleClick(sender As Object, e As EventArgs) Handles txt_customer.DoubleClick
        Dim frm As New frm_select_credit_customer
        If frm.ShowDialog = DialogResult.OK AndAlso Not IsNothing(frm.DataGridView1.CurrentRow) Then
            txt_customer.Tag = frm.DataGridView1.CurrentRow.Cells("customer_id").Value
            txt_customer.Text = IsNull(frm.DataGridView1.CurrentRow.Cells("customer_name_en").Value, "")
        End If
    End Sub

    ''' <summary>
    ''' Clearing the text also drops the id, so a blank box means no customer filter rather than a
    ''' hidden stale one.
    ''' </summary>
    Private Sub txt_customer_TextChanged(sender As Object, e As EventArgs) Handles txt_customer.TextChanged
        If txt_customer.Text = "" Then txt_customer.Tag = Nothing
    End Sub

    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        ' Only the date parts are compared, so the same day with different times passes. An
        ' inverted range keeps the dialog open.
        If dt_from.Value.Date > dt_to.Value.Date Then
            MsgBox("From date is after to date", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
