' A dialog that adds or edits one row of the caller's "price_list" table inside the shared
' dataset. On load it fills the price list type and unit combo boxes from the database. It then
' either appends a blank row with status "new" or binds its controls to the existing row through a
' filtered BindingSource. Changing the type reloads the price list names combo for that type, and
' OK copies control values and display names back into current_row before closing with
' DialogResult.OK. Callers must set dst_item_dataset, and current_row when editing, before the
' form loads.
Imports System.Data.SqlClient
Public Class frm_add_item_price_list
    Public barcode_master_id As Integer
    Public item_master_id As Integer
    Public dst_item_dataset As DataSet
    Public current_row As DataRow
    ''' <summary>
    ''' Scans every row for the largest item_price_list_id and returns one past it. Because max
    ''' starts at 0, an empty table gives 1, and ids 3 and 7 give 8. On an exception it shows the
    ''' error and the function returns Integer's default of 0.
    ''' </summary>
    Public Function get_new_id() As Integer
        Try
            Dim max As Integer
            For Each row As DataRow In dst_item_dataset.Tables("price_list").Rows
                If row("item_price_list_id") > max Then
                    max = row("item_price_list_id")
                End If
            Next
            Return max + 1
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Function
    ''' <summary>
    ''' Uses the shared Connect connection and a stored procedure. The display column follows
    ''' Selected_Language: English unless the setting equals "other". Only a non-empty result gets
    ''' index 0 selected, so an empty one leaves the combo without a selection.
    ''' </summary>
    Public Sub load_inv_price_list_types()
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim ds As DataSet
        Try
            Dim command As String = "load_inv_price_list_types"
            cmd = New SqlCommand(command, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            da = New SqlDataAdapter(cmd)
            ds = New DataSet
            da.Fill(ds, "load_inv_price_list_types")
            cmb_price_list_types.DataSource = ds.Tables("load_inv_price_list_types")
            If Selected_Language <> "other" Then
                cmb_price_list_types.DisplayMember = "price_list_type_en_name"
            Else
                cmb_price_list_types.DisplayMember = "price_list_type_ar_name"
            End If
            cmb_price_list_types.ValueMember = "price_list_type_id"
            If ds.Tables(0).Rows.Count > 0 Then
                cmb_price_list_types.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    Public Sub load_inv_unit_master()
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim ds As DataSet
        Try
            ' Unlike the other loaders, this opens its own connection through Get_Connection and
            ' runs inline SQL. Because of isnull, rows whose active value is null count as active.
            Dim Connect As SqlConnection = Get_Connection()
            Dim command As String = "select * from inv_unit_master  where isnull(active,'True') = 'True'"
            cmd = New SqlCommand(command, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@item_master_id", item_master_id)
            da = New SqlDataAdapter(cmd)
            ds = New DataSet
            da.Fill(ds, "inv_unit_master")
            cmb_unit.DataSource = ds.Tables("inv_unit_master")
            If Selected_Language <> "other" Then
                cmb_unit.DisplayMember = "unit_master_en_name"
            Else
                cmb_unit.DisplayMember = "unit_master_ar_name"
            End If
            cmb_unit.ValueMember = "unit_master_id"
            If ds.Tables(0).Rows.Count > 0 Then
                cmb_unit.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Called from the type combo's change handler and again after Button2's dialog closes. Unlike
    ''' the other two loaders it never sets SelectedIndex.
    ''' </summary>
    Public Sub load_inv_price_list_master(ByVal price_list_type_id As Integer)
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim ds As DataSet
        Try
            Dim command As String = "load_inv_price_list_master"
            cmd = New SqlCommand(command, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@price_list_type_id", price_list_type_id)
            da = New SqlDataAdapter(cmd)
            ds = New DataSet
            da.Fill(ds, "load_inv_price_list_master")
            cmb_price_list.DataSource = ds.Tables("load_inv_price_list_master")
            If Selected_Language <> "other" Then
                cmb_price_list.DisplayMember = "price_list_master_en_name"
            Else
                cmb_price_list.DisplayMember = "price_list_master_ar_name"
            End If
            cmb_price_list.ValueMember = "price_list_master_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Sub


    ''' <summary>
    ''' Enter runs the same code as the OK button, and Escape runs the same code as Cancel.
    ''' </summary>
    Private Sub frm_add_item_price_list_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                btn_ok_Click(sender, New System.EventArgs)
            Case Keys.Escape
                btn_cancel_Click(sender, New System.EventArgs)
        End Select
    End Sub

    Private Sub frm_add_item_price_list_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.DesignMode Then
            Exit Sub
        End If
        load_inv_price_list_types()
        load_inv_unit_master()

        ' With no row passed in, a row is appended with placeholder values and status "new". The
        ' twelve values are positional, so they must follow the column order of the price_list
        ' table.
        If IsNothing(current_row) Then
            current_row = dst_item_dataset.Tables("price_list").Rows.Add(0, "", "", "", "", 0, 0, 0, 0, 0, "new", 0)

        Else
            Dim current_bs As New BindingSource(dst_item_dataset, "price_list")
            ' Filtering on the row's own id, for example "item_price_list_id=5", leaves that row
            ' as the BindingSource's only item. The bindings below then edit current_row in place.
            current_bs.Filter = "item_price_list_id=" & current_row("item_price_list_id")

            txt_sales_price.DataBindings.Add("Text", current_bs, "sales_price", False, DataSourceUpdateMode.OnPropertyChanged)

            txt_net_price.DataBindings.Add("Text", current_bs, "net_price", False, DataSourceUpdateMode.OnPropertyChanged)
            txt_max_discount.DataBindings.Add("Text", current_bs, "max_discount", False, DataSourceUpdateMode.OnPropertyChanged)
            ' Combo boxes use formatting and write back on validation, while the text boxes write
            ' every keystroke straight into the row.
            cmb_price_list_types.DataBindings.Add("SelectedValue", current_bs, "price_list_type_id", True, DataSourceUpdateMode.OnValidation)
            cmb_price_list.DataBindings.Add("SelectedValue", current_bs, "price_list_master_id", True, DataSourceUpdateMode.OnValidation)
            cmb_unit.DataBindings.Add("SelectedValue", current_bs, "unit_master_id", True, DataSourceUpdateMode.OnValidation)
            txt_factor.DataBindings.Add("Text", current_bs, "factor", False, DataSourceUpdateMode.OnPropertyChanged)
            txt_cost.DataBindings.Add("Text", current_bs, "avg_cost", False, DataSourceUpdateMode.OnPropertyChanged)

        End If

    End Sub

    ''' <summary>
    ''' Remembers the selected type id, opens the type editor modally, reloads the types and
    ''' restores the selection. If no numeric value was selected, id stays 0.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim id As Integer
        If IsNumeric(cmb_price_list_types.SelectedValue) Then
            id = cmb_price_list_types.SelectedValue
        End If
        Dim aitm As New frm_price_list_type()
        aitm.ShowDialog()
        load_inv_price_list_types()
        cmb_price_list_types.SelectedValue = id

    End Sub

    ''' <summary>
    ''' Copies both language names from the selected combo items along with the ids and text values.
    ''' Status is set to "new" for edited rows too. The unit name comes from cmb_unit.Text and is
    ''' stored only in the English column.
    ''' </summary>
    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        Try
            current_row("price_list_master_en_name") = cmb_price_list.SelectedItem("price_list_master_en_name")
            current_row("price_list_master_ar_name") = cmb_price_list.SelectedItem("price_list_master_ar_name")
            current_row("price_list_type_en_name") = cmb_price_list_types.SelectedItem("price_list_type_en_name")
            current_row("price_list_type_ar_name") = cmb_price_list_types.SelectedItem("price_list_type_ar_name")
            current_row("sales_price") = txt_sales_price.Text
            current_row("net_price") = txt_net_price.Text
            current_row("max_discount") = txt_max_discount.Text
            current_row("price_list_type_id") = cmb_price_list_types.SelectedValue
            current_row("price_list_master_id") = cmb_price_list.SelectedValue
            current_row("status") = "new"
            current_row("unit_master_id") = cmb_unit.SelectedValue
            current_row("barcode") = txt_barcode.Text
            current_row("unit_master_en_name") = cmb_unit.Text
            current_row("factor") = txt_factor.Text
            ' Assigning DialogResult closes the modal dialog and reports OK to the caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ' A failure, such as no price list being selected, shows the exception and keeps the
            ' dialog open. Columns assigned before the failing line stay changed in current_row.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmb_price_list_types_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_price_list_types.SelectedValueChanged
        ' Errors are swallowed because SelectedValue may not convert to an integer, for instance
        ' while the DataSource is set before ValueMember and the value is still a row object.
        On Error Resume Next
        load_inv_price_list_master(cmb_price_list_types.SelectedValue)
    End Sub

    ''' <summary>
    ''' Acts only when a type is selected. It remembers the chosen price list id and opens the names
    ''' editor locked to the current type. It then reloads that type's names and restores the
    ''' previous selection.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim id As Integer
        If IsNumeric(cmb_price_list_types.SelectedValue) Then
            If IsNumeric(cmb_price_list_types.SelectedValue) Then
                id = cmb_price_list.SelectedValue
            End If
            Dim item_list_price As New frm_price_list_names()
            item_list_price.cmb_type.SelectedValue = cmb_price_list_types.SelectedValue
            item_list_price.cmb_type.Enabled = False
            item_list_price.btn_add_price_list_type.Enabled = False
            item_list_price.ShowDialog()
            load_inv_price_list_master(cmb_price_list_types.SelectedValue)
            cmb_price_list.SelectedValue = id
        End If
    End Sub



End Class
