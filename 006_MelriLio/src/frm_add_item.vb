''' <summary>
''' A search dialog for picking an inventory item, with a unit of measure, a factor and a quantity.
''' Each edit of the search box runs find_inv_item_master and rebinds the grid. Moving the grid
''' selection fills the unit combo, factor, on-hand quantity, basic-unit label and specifications
''' list from that row and from further stored procedures. Changing the unit looks up the factor for
''' that item and unit. Select, Enter or double-click validate the factor, quantity and unit, then
''' close with OK and leave the row in selected_record; Escape or Cancel closes with Cancel.
''' </summary>
Public Class frm_add_item
    ''' <summary>
    ''' The caller reads this row after OK. It is also assigned on every selection change, so it can
    ''' hold a row even when the dialog was cancelled.
    ''' </summary>
    Public selected_record As DataGridViewRow
    Sub load_units_master()
        Try
            Dim sql As String
            Dim cmd1 As SqlClient.SqlCommand
            Dim da As SqlClient.SqlDataAdapter
            Dim ds As DataSet
            sql = "load_inv_unit_master"
            cmd1 = New SqlClient.SqlCommand(sql, Connect)
            cmd1.CommandType = CommandType.StoredProcedure
            cmd1.Parameters.Add("@active", 1)
            da = New SqlClient.SqlDataAdapter(cmd1)
            ds = New Data.DataSet
            da.Fill(ds, "inv_unit_master")
            cmb_unit_master.DataSource = ds.Tables("inv_unit_master")
            ' Any language value other than "arabic" falls back to English names.
            If Selected_Language <> "arabic" Then
                cmb_unit_master.DisplayMember = "unit_master_en_name"
            Else
                cmb_unit_master.DisplayMember = "unit_master_ar_name"
            End If
            cmb_unit_master.ValueMember = "unit_master_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Turns the checked radio button into the mode string the procedure expects, then sends the
    ''' search text, that mode and a cap of 20 rows.
    ''' </summary>
    Sub Find()
        Try
            Dim searchBy As String
            If rd_any.Checked = True Then
                searchBy = "all"
            End If
            If rd_item_code.Checked = True Then
                searchBy = "itemcode"
            End If
            If rd_barcode.Checked = True Then
                searchBy = "barcode"
            End If
            If rd_name.Checked = True Then
                searchBy = "enname"
            End If
            If rd_other_name.Checked = True Then
                searchBy = "othername"
            End If

            Dim ds As New DataSet
            Dim sql As String = "find_inv_item_master"
            Dim cmd As New SqlClient.SqlCommand(sql, Connect)
            cmd.Parameters.Add("@value", txt_find.Text)
            cmd.Parameters.Add("@finby", searchBy)
            cmd.Parameters.Add("@topcount", 20)
            cmd.CommandType = CommandType.StoredProcedure
            Dim da As New SqlClient.SqlDataAdapter
            da.SelectCommand = cmd
            Dim dt As New DataSet
            da.Fill(ds, "find_inv_item_master")
            DataGridView1.DataSource = ds
            DataGridView1.DataMember = "find_inv_item_master"
            ' Selecting the first row raises SelectionChanged, so the first match's unit, factor,
            ' stock and specifications load without a click.
            If DataGridView1.Rows.Count > 0 Then
                DataGridView1.Focus()
                DataGridView1.Rows.Item(0).Selected = True
            End If

            ' Hides every column the procedure returns, then shows code, barcode, factor and the
            ' names for the current language. Each column named below must exist in the result, or
            ' the exception is caught and shown.
            For Each Column As DataGridViewColumn In DataGridView1.Columns
                Column.Visible = False
            Next

            DataGridView1.Columns("item_code").Visible = True
            DataGridView1.Columns("barcode").Visible = True
            DataGridView1.Columns("factor").Visible = True

            If Selected_Language = "arabic" Then
                DataGridView1.Columns("item_master_ar_name").Visible = True
                DataGridView1.Columns("unit_master_ar_name").Visible = True
            Else
                DataGridView1.Columns("item_master_en_name").Visible = True
                DataGridView1.Columns("unit_master_en_name").Visible = True
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Nothing happens without a current row. Checks run in order: factor, quantity, unit. The
    ''' first failure shows a message, focuses that field and leaves the dialog open. For example,
    ''' factor "abc" gets the numeric message, "0" asks for a factor, and "-2" gets the below-zero
    ''' message.
    ''' </summary>
    Private Sub btn_select_Click(sender As Object, e As EventArgs) Handles btn_select.Click

        If IsNothing(DataGridView1.CurrentRow) = False Then
            If IsNumeric(txt_factor.Text) Then
                ' IsNumeric has already passed here, so the text converts implicitly when compared
                ' with 0.
                If txt_factor.Text = 0 Then
                    MsgBox("Please,enter unit factor !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    txt_factor.Focus()
                    Exit Sub
                ElseIf txt_factor.Text < 0 Then
                    MsgBox("Sorry,you can not use factor less than zero value !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    txt_factor.Focus()
                    Exit Sub

                End If
            Else
                MsgBox("Please,enter unit factor using numeric value !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                txt_factor.Focus()
                Exit Sub
            End If
            If IsNumeric(txt_qty.Text) Then
                If txt_qty.Text = 0 Then
                    MsgBox("Please,enter qty !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    txt_qty.Focus()
                    Exit Sub
                ElseIf txt_qty.Text < 0 Then
                    MsgBox("Sorry,you can not use qty less than zero value !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    txt_qty.Focus()
                    Exit Sub

                End If
            Else
                MsgBox("Please,enter qty using numeric value !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                txt_qty.Focus()
                Exit Sub
            End If
            If IsNothing(cmb_unit_master.SelectedValue) Then
                MsgBox("Please,select measurement unit !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                cmb_unit_master.Focus()
                Exit Sub
            End If
            selected_record = DataGridView1.CurrentRow
            ' Setting DialogResult closes the modal dialog and returns OK to the caller of
            ' ShowDialog.
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub txt_find_KeyDown(sender As Object, e As KeyEventArgs) Handles txt_find.KeyDown
        ' Escape cancels and Enter tries to select. Down moves focus into the grid so the arrow
        ' keys browse the results.
        Select Case e.KeyCode()
            Case Keys.Escape
                Me.DialogResult = DialogResult.Cancel
            Case Keys.Enter
                btn_select_Click(sender, New System.EventArgs())

            Case Keys.Down
                DataGridView1.Focus()
                Exit Select
        End Select
    End Sub

    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode() = Keys.Enter Then
            btn_select_Click(sender, New System.EventArgs())
        End If
    End Sub

    Private Sub txt_find_TextChanged(sender As Object, e As EventArgs) Handles txt_find.TextChanged
        ' Every keystroke reruns the search. Find moves focus to the grid, so focus is put back to
        ' let typing continue.
        Find()
        txt_find.Focus()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If IsNothing(DataGridView1.CurrentRow) = False Then
            btn_select_Click(sender, New System.EventArgs())
        End If
    End Sub


    Private Sub frm_add_item_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode()
            Case Keys.Escape
                Me.DialogResult = DialogResult.Cancel
            Case Keys.Enter
                btn_select_Click(sender, New System.EventArgs())
                ' Marks Enter as handled so it goes no further after the select attempt.
                e.Handled = True
            Case Keys.Down
                DataGridView1.Focus()
                Exit Select
        End Select
    End Sub

    Private Sub frm_add_item_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Skips the database call when the form is opened in the designer.
        If Not Me.DesignMode Then
            load_units_master()
        End If
    End Sub

    ''' <summary>
    ''' Remembers the current unit id and opens the unit editor modally. It then reloads the list so
    ''' added or renamed units appear, and restores the previous choice. If no numeric unit was
    ''' selected, it restores 0.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim selected_item As Integer
        If IsNumeric(cmb_unit_master.SelectedValue) Then
            selected_item = cmb_unit_master.SelectedValue
        End If

        Dim frm As New frm_units_master
        frm.ShowDialog()
        load_units_master()
        cmb_unit_master.SelectedValue = selected_item
    End Sub
    ''' <summary>
    ''' Fills the specifications list for one item. The display name follows the language, and the
    ''' value is item_master_specifications_id.
    ''' </summary>
    Sub load_item_specifications(ByVal item_master_id As Integer)
        Try
            Dim sql As String
            Dim cmd1 As SqlClient.SqlCommand
            Dim da As SqlClient.SqlDataAdapter
            Dim ds As DataSet
            sql = "load_inv_item_specifications"
            cmd1 = New SqlClient.SqlCommand(sql, Connect)
            cmd1.CommandType = CommandType.StoredProcedure
            cmd1.Parameters.Add("@item_master_id", item_master_id)
            da = New SqlClient.SqlDataAdapter(cmd1)
            ds = New Data.DataSet
            da.Fill(ds, "load_inv_item_specifications")
            lst_item_specifications.DataSource = ds.Tables("load_inv_item_specifications")
            If Selected_Language = "arabic" Then
                lst_item_specifications.DisplayMember = "specifications_ar_name"
            Else
                lst_item_specifications.DisplayMember = "specifications_en_name"
            End If

            lst_item_specifications.ValueMember = "item_master_specifications_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Unit choice prefers the row's unit_master_id and otherwise uses basic_unit_id. Setting the
    ''' combo can raise SelectedIndexChanged, which loads a factor from the database. The assignment
    ''' to txt_factor just after it then replaces that value with the row's factor.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView1.SelectionChanged
        If IsNothing(DataGridView1.CurrentRow) = False Then
            Dim row As DataGridViewRow = DataGridView1.CurrentRow
            If IsNothing(row.Cells("unit_master_id").Value) = False Then
                cmb_unit_master.SelectedValue = row.Cells("unit_master_id").Value
            Else
                cmb_unit_master.SelectedValue = row.Cells("basic_unit_id").Value
            End If
            txt_factor.Text = IsNull(row.Cells("factor").Value, 1)
            ' The basic unit id is kept in the label's Tag next to its displayed name.
            lblbasic_unit.Tag = row.Cells("basic_unit_id").Value
            txt_on_hand.Text = IsNull(row.Cells("on_hand_qty").Value, 0)
            If Selected_Language <> "arabic" Then
                lblbasic_unit.Text = IsNull(row.Cells("basic_unit_en_name").Value, "")
            Else
                lblbasic_unit.Text = IsNull(row.Cells("basic_unit_ar_name").Value, "")

            End If

            ' Specifications reload for each newly selected item, and the row becomes the current
            ' selected_record.
            load_item_specifications(DataGridView1.CurrentRow.Cells("item_master_id").Value)
            selected_record = DataGridView1.CurrentRow
        End If
    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        Dim frm As New frm_items_master
        frm.ShowDialog()
    End Sub

    Private Sub cmb_unit_master_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_unit_master.SelectedIndexChanged
        ' Errors are ignored here. That covers a missing current row or an unset unit value, for
        ' example while the combo is being bound before any search.
        On Error Resume Next
        load_unit_item_factor(DataGridView1.CurrentRow.Cells("item_master_id").Value, cmb_unit_master.SelectedValue)

    End Sub

    ''' <summary>
    ''' Reads the conversion factor for an item and unit pair from the first row returned. With no
    ''' row the factor becomes 1, so an item without a defined conversion for, say, unit 3 gets
    ''' factor 1.
    ''' </summary>
    Sub load_unit_item_factor(ByVal item_master_id As Integer, ByVal unit_master_id As Integer)
        Try
            Dim sql As String
            Dim cmd1 As SqlClient.SqlCommand
            Dim da As SqlClient.SqlDataAdapter
            Dim ds As DataSet
            sql = "load_unit_item_factor"
            cmd1 = New SqlClient.SqlCommand(sql, Connect)
            cmd1.CommandType = CommandType.StoredProcedure
            cmd1.Parameters.Add("@item_master_id", item_master_id)
            cmd1.Parameters.Add("@unit_master_id", unit_master_id)
            da = New SqlClient.SqlDataAdapter(cmd1)
            ds = New Data.DataSet
            da.Fill(ds, "load_unit_item_factor")
            If ds.Tables IsNot Nothing Then
                ' Only the first result table and its first row are used.
                If ds.Tables(0).Rows.Count > 0 Then
                    txt_factor.Text = IsNull(ds.Tables(0).Rows(0).Item("factor"), 1)
                Else
                    txt_factor.Text = 1
                End If

            Else
                txt_factor.Text = 1

            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Writes a new on-hand quantity for one item. No result is read back, and the grid is not
    ''' refreshed, so it shows the old figure until the next search.
    ''' </summary>
    Sub update_item_master_id_on_hand(ByVal item_master_id As Integer, ByVal on_hand As Decimal)
        Try
            Dim command As String = "update_item_master_id_on_hand"
            Dim sqlcmd As New SqlClient.SqlCommand(command, Connect)
            sqlcmd.CommandType = CommandType.StoredProcedure
            sqlcmd.Parameters.Add("@item_master_id", item_master_id)
            sqlcmd.Parameters.Add("@on_hand_qty", on_hand)

            sqlcmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub btn_update_on_hand_Click(sender As Object, e As EventArgs) Handles btn_update_on_hand.Click
        On Error Resume Next
        ' Sends the current row's item id and the on-hand text box value. A missing row or
        ' non-numeric text raises an error that On Error Resume Next skips, so nothing is written.
        update_item_master_id_on_hand(DataGridView1.CurrentRow.Cells("item_master_id").Value, txt_on_hand.Text)

    End Sub
End Class
