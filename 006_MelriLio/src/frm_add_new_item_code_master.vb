''' <summary>
''' Edits one item code row held in a DataSet supplied by the caller, who must set dst_codes (with
''' an "itemcodes" table) and item_code_id before the form loads. On load the type list is filled
''' from a stored procedure, and then the code, description and type controls are bound to the
''' current row of a binding source filtered to that id, so edits are written to that row. OK closes
''' the dialog with DialogResult.OK only when a code and a type are present. Another button opens
''' the type master form and then reloads the list of types.
''' </summary>
Public Class frm_add_new_item_code_master
    Public item_code_id As Integer
    Public item_master_id As Integer
    Public dst_codes As DataSet
    Dim bs As BindingSource

    Sub load_item_code_types()
        Try
            Dim command As String
            command = "load_inv_item_code_master_types"
            Dim sc As New SqlClient.SqlCommand(command, Connect)
            sc.CommandType = CommandType.StoredProcedure
            sc.Parameters.Add("@active", 1)
            Dim adp As New SqlClient.SqlDataAdapter(sc)
            Dim dst As New DataSet
            adp.Fill(dst, "load_inv_item_code_master_types")

            cmb_type.DataSource = dst.Tables("load_inv_item_code_master_types")
            ' Any language value except "other" shows the English type names.
            If Selected_Language <> "other" Then
                cmb_type.DisplayMember = "item_code_type_en_name"
            Else
                cmb_type.DisplayMember = "item_code_type_ar_name"
            End If

            cmb_type.ValueMember = "item_code_master_type_id"

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub frm_add_new_item_code_master_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not Me.DesignMode Then
            ' The combo's list is filled before the SelectedValue binding is added, so the bound
            ' type id can match an item.
            load_item_code_types()

            bs = New BindingSource(dst_codes, "itemcodes")
            ' For example, item_code_id 5 gives the filter "item_code_id=5", which leaves that row
            ' as bs.Current.
            bs.Filter = "item_code_id=" & item_code_id
            txt_item_code.DataBindings.Add("Text", bs.Current, "item_code")
            txt_description.DataBindings.Add("Text", bs.Current, "item_code_descr")
            cmb_type.DataBindings.Add("SelectedValue", bs.Current, "item_code_master_type_id")

        End If
    End Sub
    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        If txt_item_code.Text = "" Then
            MsgBox("Sorry, 'Item Code' Filed Should Not Be Empty", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            txt_item_code.Focus()
            Exit Sub
        End If
        If (IsNothing(cmb_type.SelectedValue)) Then
            MsgBox("Sorry, 'Code Type' Filed Should Not Be Empty", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            cmb_type.Focus()
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim frm As New frm_item_code_type_master
        frm.ShowDialog()
        frm.Dispose()
        ' The selection is saved first because reloading replaces the combo's DataSource and its
        ' items.
        Dim selected_type As Object = cmb_type.SelectedValue
        load_item_code_types()
        If selected_type IsNot Nothing Then cmb_type.SelectedValue = selected_type
    End Sub
End Class
