''' <summary>
''' Picks the price list of the order from the price lists loaded at login (dst_price_list);
''' Price_list_id is the current one on entry and the chosen one after OK.
''' </summary>
Public Class frm_pos_price_list
    Public Price_list_id As Integer

    Private Sub frm_pos_price_list_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            If IsNothing(dst_price_list) OrElse Not dst_price_list.Tables.Contains("inv_price_list_master") Then Exit Sub
            ListBox1.DataSource = dst_price_list.Tables("inv_price_list_master")
            ListBox1.DisplayMember = If(default_language_master_id = language_master.Arabic, "price_list_master_ar_name", "price_list_master_en_name")
            ListBox1.ValueMember = "price_list_master_id"
            ListBox1.SelectedValue = Price_list_id
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click, ListBox1.DoubleClick
        If IsNothing(ListBox1.SelectedValue) Then Exit Sub
        Price_list_id = ListBox1.SelectedValue
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
