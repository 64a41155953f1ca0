''' <summary>
''' Edits one recipe line, made of a unit picked from a combo box filled by a stored procedure, plus
''' a factor and a quantity. Button2 closes the dialog with OK only when both numbers are above
''' zero, and Button3 closes it with Cancel. Button1 opens the unit master form, then reloads the
''' list and restores the earlier choice.
''' </summary>
Public Class frm_edit_item_recipe
    Sub load_units_master()
        Try
            Dim sql As String = "load_inv_unit_master"
            Dim cmd As New SqlClient.SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@active", 1)
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds, "inv_unit_master")
            ' Binding the new table replaces any list loaded before, so calling this again
            ' refreshes the choices.
            cmb_unit_master.DataSource = ds.Tables("inv_unit_master")

            ' Any language value other than "other" shows English names.
            If Selected_Language <> "other" Then
                cmb_unit_master.DisplayMember = "unit_master_en_name"
            Else
                cmb_unit_master.DisplayMember = "unit_master_ar_name"
            End If

            cmb_unit_master.ValueMember = "unit_master_id"

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim lastValue As Integer
        ' If nothing numeric is selected, lastValue stays 0, and 0 is what gets reselected after
        ' the reload.
        If IsNumeric(cmb_unit_master.SelectedValue) Then lastValue = cmb_unit_master.SelectedValue
        Dim frm As New frm_units_master
        frm.ShowDialog()
        ' The selection is saved first because rebinding the data source resets it.
        load_units_master()
        cmb_unit_master.SelectedValue = lastValue
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' OrElse keeps CDbl from running on non-numeric text, so "0" or "-2" is rejected and "0.5"
        ' passes.
        If Not IsNumeric(txt_factor.Text) OrElse CDbl(txt_factor.Text) <= 0 Then
            MsgBox("You should enter factor more than 0 !")
            txt_factor.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txt_qty.Text) OrElse CDbl(txt_qty.Text) <= 0 Then
            MsgBox("You should enter qty more than 0 !")
            txt_qty.Focus()
            Exit Sub
        End If
        ' Setting DialogResult closes the modal dialog, and OK tells the caller to read the
        ' fields.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
