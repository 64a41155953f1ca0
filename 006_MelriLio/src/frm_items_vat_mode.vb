''' <summary>
''' A modal dialog where the user picks a tax group from a combo box, then confirms with Button1 or
''' Enter, or cancels with Button2 or Escape.
''' </summary>
Public Class frm_items_vat_mode

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes a form opened with ShowDialog and hands the result back to the
    ''' caller.
    ''' </summary>
    Private Sub frm_items_vat_mode_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.DialogResult = DialogResult.OK
            Case Keys.Escape
                Me.DialogResult = DialogResult.Cancel
        End Select
    End Sub

    Private Sub frm_items_vat_mode_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Passing True to ToTable keeps one row per distinct id and name combination, so three
        ' detail rows for group 5 become one list entry.
        cmb_tax_group.DataSource = code.Vat_Group_Details.DefaultView.ToTable(True, "tax_group_id", "tax_group_en_name", "tax_group_ar_name")
        cmb_tax_group.DisplayMember = "tax_group_en_name"
        ' The caller reads the chosen tax_group_id from SelectedValue while the user sees the
        ' English name.
        cmb_tax_group.ValueMember = "tax_group_id"

    End Sub
End Class
