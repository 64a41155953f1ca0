''' <summary>
''' Line discount %: for the selected item (Selected_amt) or all items (Total_Amt), within the
''' permitted discount shown in lbl_permited_discount.
''' </summary>
Public Class frm_line_discount
    ''' <summary>
    ''' Filled in by the caller before ShowDialog; this form only holds them.
    ''' </summary>
    Public Selected_amt As Double
    Public Total_Amt As Double
    Public dst_bill As DataSet

    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        ' OrElse stops at the first failing test, so CDec only sees numeric text.
        If Not IsNumeric(txt_disc_perc.Text) OrElse CDec(txt_disc_perc.Text) < 0 OrElse CDec(txt_disc_perc.Text) > 100 Then
            MsgBox("Please,enter a discount between 0 and 100 %", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Exit Sub
        End If
        ' A non-numeric label skips this limit; with a limit of 10, entering 15 is refused.
        If IsNumeric(lbl_permited_discount.Text) AndAlso CDec(txt_disc_perc.Text) > CDec(lbl_permited_discount.Text) Then
            MsgBox("The discount is more than the permitted " & lbl_permited_discount.Text & " %", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Exit Sub
        End If
        ' OK closes the dialog for the caller.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
