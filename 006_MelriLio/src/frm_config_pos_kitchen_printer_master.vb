''' <summary>
''' Fills in a kitchen printer's path from the printer picker dialog and closes with OK or Cancel,
''' leaving the caller to read the text boxes.
''' </summary>
Public Class frm_config_pos_kitchen_printer_master

    Private Sub btn_add_country_Click(sender As Object, e As EventArgs) Handles btn_add_country.Click

        Dim frm As New frm_printer_list
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            txt_printer_path.Text = frm.ListBox1.SelectedItem
            ' A name the user already typed is kept; only an empty name takes the chosen printer's
            ' name.
            If String.IsNullOrEmpty(txt_printer_name.Text) Then
                txt_printer_name.Text = frm.ListBox1.SelectedItem
            End If

        End If

    End Sub

    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
