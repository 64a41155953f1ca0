''' <summary>
''' Shows one button per price-list row passed to load_sizes; clicking a button stores its row in
''' selected_row and returns OK, while Button1 returns Cancel, so callers load the rows before
''' showing the form modally.
''' </summary>
Public Class frm_select_pos_item_price_list
    Public selected_row As DataRow
    Sub load_sizes(dst() As DataRow)
        For Each d As DataRow In dst
            Dim btn As New Button
            btn.Size = New Size(80, 90)
            btn.Tag = d
            ' A null barcode shows as blank and a null price shows as zero.
            btn.Text = IsNull(d.Item("barcode"), "") & vbCrLf & Format(CDec(IsNull(d.Item("sales_price"), 0)), currency_format)
            AddHandler btn.Click, AddressOf btn_sizes_Click

            FlowLayoutPanel1.Controls.Add(btn)
        Next
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Private WithEvents btn_sizes As Button

    Private Sub btn_sizes_Click(sender As Object, e As EventArgs) Handles btn_sizes.Click
        ' The Tag holds the DataRow attached in load_sizes.
        selected_row = sender.tag
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
