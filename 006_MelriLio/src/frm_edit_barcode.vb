' Edits one barcode row of a DataSet supplied by the caller, together with the specification rows
' linked to it. On load it fills the unit combo from a stored procedure and adds a new barcode row
' when no id was given. It then binds the text boxes, combo and check box straight onto that row
' and copies the barcode's specification rows into a private DataSet that the grid shows. Add and
' delete change only that copy. OK swaps this barcode's rows in the caller's specification table
' for the copy, while Cancel leaves that table as it was; edits to the barcode row itself are
' already written by the bindings either way.
Imports System.Data.SqlClient

Public Class frm_edit_barcode
    ''' <summary>
    ''' Zero means a new barcode; Load replaces it with a fresh id before binding.
    ''' </summary>
    Public barcode_master_id As Integer
    Public item_master_id As Integer
    ''' <summary>
    ''' Set by the caller before the form loads; it must hold tables named "barcode" and
    ''' "barcodespecific".
    ''' </summary>
    Public dst_barcode As DataSet
    ''' <summary>
    ''' This barcode's specification rows, which the grid works on; they are copied back into
    ''' dst_barcode only when OK is pressed.
    ''' </summary>
    Dim dst_barcode_specific As DataSet
    ''' <summary>
    ''' Returns the highest barcode_master_id plus one, so ids 3 and 7 give 8 and an empty table
    ''' gives 1; after an error it shows the message and returns 0.
    ''' </summary>
    Function get_new_id() As Integer
        Try
            Dim Max = 0
            For Each dr As DataRow In dst_barcode.Tables("barcode").Rows
                If dr("barcode_master_id") > Max Then
                    Max = dr("barcode_master_id")
                End If
            Next
            get_new_id = Max + 1
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function
    Sub load_units_master()
        Try
            Dim sql = "load_inv_unit_master"
            Dim cmd As New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@active", 1)

            Dim adp = New SqlDataAdapter(cmd)
            Dim dst = New DataSet
            adp.Fill(dst, "inv_unit_master")

            cmb_units_master.DataSource = dst.Tables("inv_unit_master")
            ' Every language value except "other" shows the English unit name.
            If Selected_Language <> "other" Then
                cmb_units_master.DisplayMember = "unit_master_en_name"

            Else
                cmb_units_master.DisplayMember = "unit_master_ar_name"
            End If
            ' Load calls this before binding SelectedValue, so the combo already has its
            ' ValueMember when the binding is made.
            cmb_units_master.ValueMember = "unit_master_id"

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    Private Sub frm_edit_barcode_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Not Me.DesignMode Then
            load_units_master()
            If barcode_master_id = 0 Then
                barcode_master_id = get_new_id()
                ' Values are positional and must follow the column order of the barcode table.
                dst_barcode.Tables("barcode").Rows.Add(barcode_master_id, item_master_id, "", "", 0, 1, True,
                                                   Now,
                                                   Now,
                                                   "new")
            End If

            Dim barcode_binding As BindingSource = New BindingSource(dst_barcode, "barcode")
            Dim navigator As BindingNavigator = New BindingNavigator(barcode_binding)
            ' The filter leaves only this barcode's row, so Current is that row and each binding
            ' below writes into it as the user types.
            navigator.BindingSource.Filter = ("barcode_master_id=" & barcode_master_id)
            txt_barcode.DataBindings.Add("Text", navigator.BindingSource.Current, "barcode", True, DataSourceUpdateMode.OnPropertyChanged)
            txt_barcode_name.DataBindings.Add("Text", navigator.BindingSource.Current, "barcode_name", True, DataSourceUpdateMode.OnPropertyChanged)
            txt_factor.DataBindings.Add("Text", navigator.BindingSource.Current, "factor", True, DataSourceUpdateMode.OnPropertyChanged)
            cmb_units_master.DataBindings.Add("SelectedValue", navigator.BindingSource.Current, "unit_master_id", True, DataSourceUpdateMode.OnPropertyChanged)
            chk_active.DataBindings.Add("Checked", navigator.BindingSource.Current, "active", True, DataSourceUpdateMode.OnPropertyChanged)




            dst_barcode_specific = New DataSet
            dst_barcode_specific.Tables.Add("barcodespecific")
            dst_barcode_specific.Tables(0).Merge(dst_barcode.Tables("barcodespecific"), True)
' Removing a row during For Each breaks the enumerator, so after each removal the scan restarts
' from the top; it ends once only this barcode's rows remain.
loop1:
            For Each dr As DataRow In dst_barcode_specific.Tables("barcodespecific").Rows
                If dr("barcode_master_id") <> barcode_master_id Then
                    dst_barcode_specific.Tables("barcodespecific").Rows.Remove(dr)
                    GoTo loop1
                End If
            Next
            DataGridView1.DataSource = dst_barcode_specific
            DataGridView1.DataMember = "barcodespecific"
            ' Hides every column and then shows specific_name alone.
            For Each column As DataGridViewColumn In DataGridView1.Columns
                column.Visible = False
            Next
            DataGridView1.Columns("specific_name").Visible = True
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim last_sel = 0
        ' The selection is kept because reloading replaces the combo's data source; a missing or
        ' non-numeric value leaves 0.
        If IsNumeric(cmb_units_master.SelectedValue) Then last_sel =
cmb_units_master.SelectedValue
        Dim frm = New frm_units_master
        frm.ShowDialog()
        frm.Dispose()
        load_units_master()
        cmb_units_master.SelectedValue = last_sel
    End Sub

    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
' Uses the same restart-after-remove scan, this time clearing the caller's rows for this barcode
' before the copy is merged back in.
loop1:
        For Each dr As DataRow In dst_barcode.Tables("barcodespecific").Rows
            If dr("barcode_master_id") = barcode_master_id Then
                dst_barcode.Tables("barcodespecific").Rows.Remove(dr)
                GoTo loop1
            End If
        Next
        ' MissingSchemaAction.Add brings in any column the copy has that the caller's table lacks.
        dst_barcode.Tables("barcodespecific").Merge(dst_barcode_specific.Tables("barcodespecific"), True,
MissingSchemaAction.Add)
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
    ''' <summary>
    ''' Scans the grid, which holds this barcode's specifications, and the caller's table, which holds
    ''' those of every barcode of the item, so the id is one above the highest of those.
    ''' </summary>
    Function get_new_specific_id() As Integer
        Dim Max = 0
        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.Cells("barcode_specifications_id").Value > Max Then
                Max = row.Cells("barcode_specifications_id").Value
            End If
        Next
        For Each dr As DataRow In dst_barcode.Tables("barcodespecific").Rows
            ' A deleted row exposes only its original version, so reading it that way keeps its id
            ' from being handed out again.
            Dim ver = If(dr.RowState = DataRowState.Deleted, DataRowVersion.Original, DataRowVersion.Current)
            If dr("barcode_specifications_id", ver) > Max Then
                Max = dr("barcode_specifications_id", ver)
            End If
        Next
        Return Max + 1
    End Function

    Private Sub btn_sub_add_Click(sender As Object, e As EventArgs) Handles btn_sub_add.Click
        Dim frm = New frm_select_specification
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim hashtable = get_tree_selected_items(frm.TreeView1)
            For Each tn As TreeNode In hashtable.Values
                ' Skips a specification already linked to this barcode; tn.Name is placed straight
                ' into the filter expression.
                If dst_barcode_specific.Tables("barcodespecific").Select("specifications_id=" & tn.Name & " and barcode_master_id=" & barcode_master_id).Length = 0 Then
                    ' The new row goes into the table bound to the grid, so the next call to
                    ' get_new_specific_id sees its id.
                    dst_barcode_specific.Tables("barcodespecific").Rows.Add(get_new_specific_id(),
                                                       item_master_id,
                                                       tn.Name,
                                                       barcode_master_id,
                                                       Now, tn.Text,
                                                       "new")
                End If
            Next
            ' Commits the additions in the private copy so they read as unchanged rows.
            dst_barcode_specific.AcceptChanges()
        End If
        frm.Dispose()
    End Sub

    Private Sub btn_sub_delete_Click(sender As Object, e As EventArgs) Handles btn_sub_delete.Click
        Try
            If Not IsNothing(DataGridView1.CurrentRow) Then
                If MsgBox("are you sure you want to delete selected specific?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = DialogResult.Yes Then
                    ' Removing the grid row deletes its bound DataRow; AcceptChanges then drops it
                    ' from the copy, so it is not merged back on OK.
                    DataGridView1.Rows.Remove(DataGridView1.CurrentRow)
                    dst_barcode_specific.AcceptChanges()
                End If

            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub txt_factor_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub STextBox1_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub txt_factor_TextChanged_1(sender As Object, e As EventArgs) Handles txt_factor.TextChanged
        ' Resets non-numeric or empty text to 0; the new Text fires this handler again, but "0" is
        ' numeric, so it stops there.
        If Not IsNumeric(txt_factor.Text) Then
            txt_factor.Text = 0
        End If
    End Sub
End Class
