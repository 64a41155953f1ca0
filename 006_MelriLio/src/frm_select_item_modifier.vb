' Provides a modal item picker that searches inventory items, lets the user set a unit, unit
' factor and quantity for the chosen row, and returns that row to the caller. Typing in txt_find
' runs Find, which binds up to 20 matches to the grid. A change of grid selection fills the unit
' combo, factor, basic-unit label and specifications list from the current row, and a change of
' unit reloads the factor from the database. btn_select validates factor, quantity and unit before
' storing selected_record and closing with OK. The caller sets inventory_master_id,
' branch_master_id and specific_array before any search, because Find passes all three to the
' stored procedure.
Imports System.Data.SqlClient

Public Class frm_select_item_modifier
    Inherits MelriLio.myform
    ''' <summary>
    ''' Set only by btn_select_Click, after every check passes, just before DialogResult becomes OK;
    ''' it stays Nothing on cancel, so callers should read it only after an OK result.
    ''' </summary>
    Public selected_record As DataGridViewRow
    Public selected_stock_details As DataSet
    ''' <summary>
    ''' Sent with branch_master_id to find_inv_item_master and to the stock form; both default to 0
    ''' when the caller sets nothing, as in the nested dialog used for replacing items.
    ''' </summary>
    Public inventory_master_id As Integer
    Public branch_master_id As Integer
    Sub load_units_master()
        Try
            Dim Qur As String = "load_inv_unit_master"
            Dim Com As New SqlCommand(Qur, Connect)
            Com.CommandType = CommandType.StoredProcedure
            Com.Parameters.Add("@active", 1)
            Dim Dap As New SqlDataAdapter(Com)
            Dim Dst As New DataSet
            Dap.Fill(Dst, "inv_unit_master")
            Me.cmb_unit_master.DataSource = Dst.Tables("inv_unit_master")
            If Selected_Language <> "arabic" Then
                Me.cmb_unit_master.DisplayMember = "unit_master_en_name"
            Else
                Me.cmb_unit_master.DisplayMember = "unit_master_ar_name"
            End If
            Me.cmb_unit_master.ValueMember = "unit_master_id"

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    Public dst_inventory As DataSet = Nothing
    Public specific_array As String = Nothing
    Dim loaded As Boolean = False
    ''' <summary>
    ''' Builds the search mode from the radio buttons, runs find_inv_item_master with the typed
    ''' text, binds the result to the grid and shows only stock, cost and language-specific name and
    ''' unit columns.
    ''' </summary>
    Sub Find()
        Try
            Application.DoEvents()
            Dim str As String
            ' Each test overwrites str, so if several buttons were checked the last one wins, e.g.
            ' rd_name over rd_barcode; with none checked str stays Nothing.
            If rd_any.Checked = True Then
                str = "all"
            End If
            If rd_item_code.Checked = True Then
                str = "itemcode"
            End If
            If rd_barcode.Checked = True Then
                str = "barcode"
            End If
            If rd_name.Checked = True Then
                str = "enname"
            End If
            If rd_other_name.Checked = True Then
                str = "othername"
            End If
            Dim Datat As New DataSet
            Dim Qur As String = "find_inv_item_master" '' call stored procedure
            Dim Com As New SqlCommand(Qur, Connect) '' define command 
            Com.Parameters.Add("@value", txt_find.Text)
            Com.Parameters.Add("@finby", str)
            ' Asks the procedure for at most 20 rows, keeping the per-keystroke query small.
            Com.Parameters.Add("@topcount", 20)
            Com.Parameters.Add("@inventory_master_id", inventory_master_id)
            Com.Parameters.Add("@branch_master_id", branch_master_id)
            Com.Parameters.Add("@specific_array", specific_array)
            Com.CommandType = CommandType.StoredProcedure
            Dim DAP As New SqlDataAdapter
            DAP.SelectCommand = Com
            Dim Datsec As New DataSet
            DAP.Fill(Datat, "find_inv_item_master") '' fill data 

            Me.DataGridView1.DataSource = Datat
            Me.DataGridView1.DataMember = "find_inv_item_master"
            ' Selecting the first row lets Enter or Select pick the top match at once; on an empty
            ' result nothing is selected and btn_select does nothing.
            If Me.DataGridView1.Rows.Count > 0 Then
                DataGridView1.Focus()
                Me.DataGridView1.Rows(0).Selected = True
                Me.DataGridView1.EndEdit()
            End If
            ' The procedure's result must contain every column named below, otherwise the Columns
            ' lookup throws and the Catch shows the error in a message box.
            For Each col As DataGridViewColumn In Me.DataGridView1.Columns
                col.Visible = False
            Next
            Me.DataGridView1.Columns("on_hand").Visible = True
            Me.DataGridView1.Columns("avg_cost").Visible = True
            ' The English name width is set in both languages, even when that column stays hidden.
            Me.DataGridView1.Columns("item_master_en_name").Width = 500
            If Selected_Language = "arabic" Then
                Me.DataGridView1.Columns("item_master_ar_name").Visible = True
                Me.DataGridView1.Columns("unit_master_ar_name").Visible = True
            Else
                Me.DataGridView1.Columns("item_master_en_name").Visible = True
                Me.DataGridView1.Columns("unit_master_en_name").Visible = True
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order, factor then quantity then unit, and the first failure focuses
    ''' its field and returns without closing. For example, factor "0" asks for a factor, "-2"
    ''' rejects a negative value, and "abc" asks for a number; a valid quantity is then checked the
    ''' same way.
    ''' </summary>
    Private Sub btn_select_Click(sender As Object, e As EventArgs) Handles btn_select.Click
        If DataGridView1.SelectedRows.Count > 0 Then
            If IsNumeric(Me.txt_factor.Text) Then
                If CDbl(Me.txt_factor.Text) = 0 Then
                    MsgBox("Please,enter unit factor !")
                    Me.txt_factor.Focus()
                    Exit Sub
                ElseIf CDbl(Me.txt_factor.Text) < 0 Then
                    MsgBox("Sorry,you can not use factor less than zero value !")
                    Me.txt_factor.Focus()
                    Exit Sub
                End If
            Else
                MsgBox("Please,enter unit factor using numeric value !")
                Me.txt_factor.Focus()
                Exit Sub
            End If

            If IsNumeric(Me.txt_qty.Text) Then
                If CDbl(Me.txt_qty.Text) = 0 Then
                    MsgBox("Please,enter qty !")
                    Me.txt_qty.Focus()
                    Exit Sub
                ElseIf CDbl(Me.txt_qty.Text) < 0 Then
                    MsgBox("Sorry,you can not use qty less than zero value !")
                    Me.txt_qty.Focus()
                    Exit Sub
                End If
            Else
                MsgBox("Please,enter qty using numeric value !")
                Me.txt_qty.Focus()
                Exit Sub
            End If

            ' An empty unit list or no chosen unit leaves SelectedValue as Nothing, which blocks
            ' the selection.
            If IsNothing(Me.cmb_unit_master.SelectedValue) Then
                MsgBox("Please,select measurement unit !")
                Me.cmb_unit_master.Focus()
                Exit Sub
            End If
            selected_record = DataGridView1.SelectedRows(0)
            ' Setting DialogResult closes a form shown with ShowDialog and returns OK to the
            ' caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Key codes are Enter (13), Escape (27) and Down arrow (40); Enter goes through the full
    ''' validation in btn_select_Click, and Down moves into the grid so arrow keys browse the
    ''' results.
    ''' </summary>
    Private Sub txt_find_KeyDown(sender As Object, e As KeyEventArgs) Handles txt_find.KeyDown
        Select Case e.KeyCode
            Case 13
                btn_select_Click(sender, New System.EventArgs)
            Case 27
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Case 40
                DataGridView1.Focus()
        End Select

    End Sub

    ''' <summary>
    ''' Enter in the grid selects through the same validation as the Select button.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            btn_select_Click(sender, New System.EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Every keystroke triggers a database search; focus is returned to the text box because Find
    ''' moves it to the grid when rows come back.
    ''' </summary>
    Private Sub txt_find_TextChanged(sender As Object, e As EventArgs) Handles txt_find.TextChanged
        Find()
        txt_find.Focus()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Double-click needs a current row, then uses the same validation path as the Select button.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If Not IsNothing(Me.DataGridView1.CurrentRow) Then
            btn_select_Click(sender, New System.EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' On Enter with no selected row, focus moves to the grid and scrolls to the top instead of
    ''' selecting; with a selection it runs the select logic and marks the key handled so it is not
    ''' processed again.
    ''' </summary>
    Private Sub frm_select_item_modifier_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case 13
                If Me.DataGridView1.SelectedRows.Count = 0 Then
                    If Me.DataGridView1.Rows.Count > 0 Then
                        DataGridView1.Focus()
                        Me.DataGridView1.FirstDisplayedScrollingRowIndex = 0
                    End If
                Else
                    btn_select_Click(sender, New System.EventArgs)
                    e.Handled = True
                End If
            Case 27
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Case 40
                DataGridView1.Focus()
        End Select
    End Sub

    Private Sub frm_select_item_modifier_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' In the designer the units query would run against the database, so loading is skipped
        ' there.
        If Me.DesignMode = True Then Exit Sub
        load_units_master()
        ' The integer 1 is converted to the text "1", giving a default factor before any row is
        ' chosen.
        Me.txt_factor.Text = 1
    End Sub
    ''' <summary>
    ''' Remembers the chosen unit id, opens the units editor modally, reloads the list and restores
    ''' the earlier choice; a non-numeric SelectedValue leaves id at 0.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim id As Integer
        If IsNumeric(Me.cmb_unit_master.SelectedValue) Then
            id = Me.cmb_unit_master.SelectedValue
        End If
        Dim frm As New frm_units_master
        frm.ShowDialog()
        load_units_master()
        Me.cmb_unit_master.SelectedValue = id
    End Sub
    ''' <summary>
    ''' Fills lst_item_specifications with the specifications of one item, showing the Arabic or
    ''' English name by Selected_Language and keeping item_master_specifications_id as the value.
    ''' </summary>
    Sub load_item_specifications(item_master_id As Integer)
        Try
            Dim Qur As String = "load_inv_item_specifications"
            Dim Com As New SqlCommand(Qur, Connect)
            Com.CommandType = CommandType.StoredProcedure
            Com.Parameters.Add("@item_master_id", item_master_id)
            Dim Dap As New SqlDataAdapter(Com)
            Dim Dst As New DataSet
            Dap.Fill(Dst, "load_inv_item_specifications")
            Me.lst_item_specifications.DataSource = Dst.Tables("load_inv_item_specifications")
            If Selected_Language = "arabic" Then
                Me.lst_item_specifications.DisplayMember = "specifications_ar_name"
            Else
                Me.lst_item_specifications.DisplayMember = "specifications_en_name"
            End If
            Me.lst_item_specifications.ValueMember = "item_master_specifications_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the current row's unit, factor and basic unit into the editing controls and loads its
    ''' specifications, so each new row starts from its stored values.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView1.SelectionChanged
        If Not IsNothing(Me.DataGridView1.CurrentRow) Then
            With Me.DataGridView1.CurrentRow
                ' A database null arrives as DBNull rather than Nothing, so the basic_unit_id
                ' fallback runs only when the cell value is Nothing.
                If Not IsNothing(.Cells("unit_master_id").Value) Then
                    ' Changing SelectedValue can raise SelectedIndexChanged, which reloads the
                    ' factor from the database; the factor assignment below runs afterwards, so
                    ' the row's own factor (or 1) is what remains.
                    Me.cmb_unit_master.SelectedValue = .Cells("unit_master_id").Value
                Else
                    Me.cmb_unit_master.SelectedValue = .Cells("basic_unit_id").Value
                End If
                Me.txt_factor.Text = IsNull(.Cells("factor").Value, 1)
                ' The basic unit id is kept in the label's Tag while its name is shown as text.
                Me.lblbasic_unit.Tag = .Cells("basic_unit_id").Value
                If Selected_Language <> "arabic" Then
                    Me.lblbasic_unit.Text = IsNull(.Cells("basic_unit_en_name").Value, "")
                Else
                    Me.lblbasic_unit.Text = IsNull(.Cells("basic_unit_ar_name").Value, "")
                End If
                load_item_specifications(Me.DataGridView1.CurrentRow.Cells("item_master_id").Value)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the item master editor modally; the grid is not searched again afterwards.
    ''' </summary>
    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        Dim frm As New frm_items_master
        frm.ShowDialog()

    End Sub

    Private Sub cmb_unit_master_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_unit_master.SelectedIndexChanged
        ' Any error, such as having no current row, is ignored here, so the factor text is simply
        ' left as it was.
        On Error Resume Next
        load_unit_item_factor(Me.DataGridView1.CurrentRow.Cells("item_master_id").Value, Me.cmb_unit_master.SelectedValue)

    End Sub
    ''' <summary>
    ''' Looks up the factor for an item and unit pair: it uses the first returned row, and a null
    ''' factor or an empty result gives 1.
    ''' </summary>
    Sub load_unit_item_factor(item_master_id As Integer, unit_master_id As Integer)
        Try

            Dim Qur As String = "load_unit_item_factor"
            Dim Com As New SqlCommand(Qur, Connect)
            Com.CommandType = CommandType.StoredProcedure
            Com.Parameters.Add("@item_master_id", item_master_id)
            Com.Parameters.Add("@unit_master_id", unit_master_id)
            Dim Dap As New SqlDataAdapter(Com)
            Dim Dst As New DataSet
            Dap.Fill(Dst, "load_unit_item_factor")
            If Not IsNothing(Dst.Tables) Then
                If Dst.Tables(0).Rows.Count > 0 Then
                    Me.txt_factor.Text = IsNull(Dst.Tables(0).Rows(0).Item("factor"), 1)
                Else
                    Me.txt_factor.Text = 1
                End If
            Else
                Me.txt_factor.Text = 1
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Sends an item id and on-hand quantity to update_item_master_id_on_hand and reads no result;
    ''' any error is shown in a message box.
    ''' </summary>
    Sub update_item_master_id_on_hand(item_master_id As Integer, on_hand As Decimal)
        Try
            Dim Qur As String = "update_item_master_id_on_hand"
            Dim com As New SqlCommand(Qur, Connect)
            With com
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add("@item_master_id", item_master_id)
                .Parameters.Add("@on_hand_qty", on_hand)

                .ExecuteNonQuery()

            End With
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub DataGridView2_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    ''' <summary>
    ''' Replaces the current row's item with one picked in a second copy of this dialog, with its
    ''' replace button hidden so it cannot nest again. References in purchase details, transfer
    ''' details and both assembly columns are repointed, the swap is logged, and the old item's
    ''' English name is blanked. Each statement runs on its own, with no shared transaction or Try,
    ''' so an error partway stops the later steps while earlier updates stay applied.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles btn_repalce_with.Click
        If Not IsNothing(Me.DataGridView1.CurrentRow) Then
            Dim old_item_master_id As Integer = Me.DataGridView1.CurrentRow.Cells("item_master_id").Value
            Dim old_item_master_en_name As String = Me.DataGridView1.CurrentRow.Cells("item_master_en_name").Value


            ' The nested dialog keeps the default inventory_master_id and branch_master_id of 0
            ' and a specific_array of Nothing, since none are assigned here.
            Dim frm As New frm_select_item_modifier
            frm.btn_repalce_with.Visible = False
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim new_item_master_id As Integer = frm.selected_record.Cells("item_master_id").Value
                Dim new_item_master_en_name As String = frm.selected_record.Cells("item_master_en_name").Value

                ' update  purchase_details
                Dim qur As String = "update purchase_details set item_master_id = @new_item_id where item_master_id=@old_item_id"
                Dim com As New SqlCommand(qur, Connect)
                With com
                    .CommandType = CommandType.Text
                    .Parameters.Add("@new_item_id", new_item_master_id)
                    .Parameters.Add("@old_item_id", old_item_master_id)
                    .ExecuteNonQuery()
                End With

                ' update  inv_transfere_details 
                qur = "update inv_transfere_details set item_master_id = @new_item_id where item_master_id=@old_item_id"
                com = New SqlCommand(qur, Connect)
                With com
                    .CommandType = CommandType.Text
                    .Parameters.Add("@new_item_id", new_item_master_id)
                    .Parameters.Add("@old_item_id", old_item_master_id)
                    .ExecuteNonQuery()
                End With
                ' update   inv_item_master_assembly
                qur = "update inv_item_master_assembly set item_master_id = @new_item_id where item_master_id=@old_item_id"
                com = New SqlCommand(qur, Connect)
                With com
                    .CommandType = CommandType.Text
                    .Parameters.Add("@new_item_id", new_item_master_id)
                    .Parameters.Add("@old_item_id", old_item_master_id)
                    .ExecuteNonQuery()
                End With
                ' update   inv_item_master_assembly
                qur = "update inv_item_master_assembly set main_item_master_id = @new_item_id where main_item_master_id=@old_item_id"
                com = New SqlCommand(qur, Connect)
                With com
                    .CommandType = CommandType.Text
                    .Parameters.Add("@new_item_id", new_item_master_id)
                    .Parameters.Add("@old_item_id", old_item_master_id)
                    .ExecuteNonQuery()
                End With

                ' add record to inv_replace_items
                qur = "insert into  inv_replace_items  (old_item_id, new_item_id, old_item_name, new_item_name) values (@old_item_id, @new_item_id, @old_item_name, @new_item_name)"
                com = New SqlCommand(qur, Connect)
                With com
                    .CommandType = CommandType.Text
                    .Parameters.Add("@old_item_id", old_item_master_id)
                    .Parameters.Add("@new_item_id", new_item_master_id)
                    .Parameters.Add("@old_item_name", old_item_master_en_name)
                    .Parameters.Add("@new_item_name", new_item_master_en_name)

                    .ExecuteNonQuery()
                End With

                ' update   inv_item_master to empty name for this item to delete it
                qur = "update   inv_item_master set item_master_en_name='' where item_master_id=@old_item_id"
                com = New SqlCommand(qur, Connect)
                With com
                    .CommandType = CommandType.Text
                    .Parameters.Add("@old_item_id", old_item_master_id)
                    .ExecuteNonQuery()
                End With

            End If


        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub Button3_Click_1(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the current-stock form for the selected item with this dialog's branch and warehouse.
    ''' The lists load before Show so the SelectedValue assignments can match, and Load_stock runs
    ''' last, once the item id and filters are in place.
    ''' </summary>
    Private Sub Button3_Click_2(sender As Object, e As EventArgs) Handles Button3.Click
        If DataGridView1.SelectedRows.Count = 0 Then Exit Sub
        Dim frm As New frm_current_stock
        frm.load_branch_master()
        frm.load_warehouse()
        frm.Show()
        frm.cmb_branch_master.SelectedValue = branch_master_id
        frm.cmb_warehouse.SelectedValue = inventory_master_id
        frm.txt_item_id.Text = DataGridView1.SelectedRows(0).Cells("item_master_id").Value
        frm.Load_stock()
    End Sub
End Class
