' Lets the user pick a finished good and view its recipe lines in a grid. On load, the form fills
' the combo box with assembly items and fills dst_units with units. Choosing an item reloads
' dst_recipe from a stored procedure and binds the grid to it. Only the qty column can be edited.
' Double-clicking an item name opens a selection dialog, and on OK the recipe table is committed
' in memory.
Imports System.Data.SqlClient
Public Class frm_ingrediants
    Inherits myform
    ''' <summary>
    ''' Filled once at load by load_units; nothing shown here reads it afterwards.
    ''' </summary>
    Dim dst_units As DataSet
    ''' <summary>
    ''' Holds the recipe of the currently selected item and is replaced on every selection.
    ''' </summary>
    Dim dst_recipe As DataSet
    Public Sub load_units()
        Try
            dst_units = New DataSet
            Dim cmd As String = "load_inv_unit_master"
            Dim com As New SqlCommand(cmd, Connect)
            com.CommandType = CommandType.StoredProcedure
            Dim da As New SqlDataAdapter(com)
            ' Each result table is named after its procedure, and later code looks tables up by
            ' that name.
            da.Fill(dst_units, "load_inv_unit_master")
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    Public Sub load_finsih_goods()
        Try
            Dim cmd As String = "load_all_assembly_items"

            Dim com As New SqlCommand(cmd, Connect)
            com.CommandType = CommandType.StoredProcedure
            Dim da As New SqlDataAdapter(com)
            Dim ds As New DataSet()
            da.Fill(ds, "load_all_assembly_items")
            ' DataSource is set before ValueMember, so SelectedIndexChanged can fire while
            ' SelectedValue is still a row object; the handler's IsNumeric check skips those
            ' calls.
            cmb_items.DataSource = ds.Tables("load_all_assembly_items")
            ' Arabic names show only for the exact value "arabic"; any other language gets English
            ' names.
            If Selected_Language = "arabic" Then
                cmb_items.DisplayMember = "item_master_ar_name"
            Else
                cmb_items.DisplayMember = "item_master_en_name"

            End If
            cmb_items.ValueMember = "item_master_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    Public Sub load_item_ingrediants(item_master_id As Integer)
        Try
            ' A fresh DataSet keeps the previous item's rows from piling into the grid.
            dst_recipe = New DataSet()
            Dim cmd As String = "load_item_master_ingrediants"

            Dim com As New SqlCommand(cmd, Connect)
            com.CommandType = CommandType.StoredProcedure
            com.Parameters.Add("@item_master_id", item_master_id)
            Dim da As New SqlDataAdapter(com)

            da.Fill(dst_recipe, "load_item_master_ingrediants")
            dg_item_recipe.DataSource = dst_recipe
            dg_item_recipe.DataMember = "load_item_master_ingrediants"
            ' Every column is locked first so that reopening qty below leaves it as the only
            ' editable column.
            For Each item As DataGridViewColumn In dg_item_recipe.Columns
                item.ReadOnly = True
            Next

            ' These names must match the procedure's result columns, or the lookup throws into the
            ' catch below.
            dg_item_recipe.Columns("item_master_ar_name").Visible = False
            dg_item_recipe.Columns("unit_master_id").Visible = False
            dg_item_recipe.Columns("unit_master_ar_name").Visible = False
            dg_item_recipe.Columns("assembly_id").Visible = False

            dg_item_recipe.Columns("item_master_en_name").DefaultCellStyle.BackColor = Color.Yellow


            dg_item_recipe.Columns("qty").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)
            dg_item_recipe.Columns("qty").ReadOnly = False
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub frm_ingrediants_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' This skips database calls while the form is open in the designer.
        If Not DesignMode Then
            Call load_finsih_goods()
            Call load_units()
        End If
    End Sub

    Private Sub cmb_items_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_items.SelectedIndexChanged
        If IsNumeric(cmb_items.SelectedValue) Then
            Call load_item_ingrediants(cmb_items.SelectedValue)
        End If
    End Sub

    Private Sub btn_sub_add_Click(sender As Object, e As EventArgs) Handles btn_sub_add.Click
    End Sub

    Private Sub dg_item_recipe_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg_item_recipe.CellDoubleClick
        If Not IsNothing(dg_item_recipe.CurrentRow) Then
            ' Only the English-name column reacts to a double-click.
            If dg_item_recipe.Columns("item_master_en_name").Index = e.ColumnIndex Then
                Dim frm As New frm_select_item_modifier
                Dim res As DialogResult = frm.ShowDialog()
                If res = Windows.Forms.DialogResult.OK Then

                    ' On the grid's placeholder row, a blank row is added to the bound table so
                    ' the grid has a real row.
                    If dg_item_recipe.CurrentRow.IsNewRow Then
                        dst_recipe.Tables("load_item_master_ingrediants").Rows.Add()
                    End If
                    dg_item_recipe.EndEdit()
                    ' This marks every row in dst_recipe as unchanged.
                    dst_recipe.AcceptChanges()
                End If
            End If
        End If

    End Sub

End Class
