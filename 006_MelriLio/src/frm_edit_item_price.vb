''' <summary>
''' Adds or edits one item price row inside the DataSet that the caller passes in through the public
''' fields, and never writes to the database itself. On load, the price-list combo is filled from a
''' stored procedure, leaving out the ids listed in selected_price_list. When item_price_list_id is
''' nonzero, the controls are bound to the matching "itemprice" row, so edits go straight into that
''' row. OK either appends a new row with a locally computed id or copies the price list names onto
''' the existing row, then closes the form. dst_price_list must be set before the form is shown.
''' </summary>
Public Class frm_edit_item_price
    Public item_price_list_id As Integer
    Public item_master_id As Integer
    Public barcode_master_id As Integer
    Public dst_price_list As DataSet
    Public selected_price_list As String
    ''' <summary>
    ''' Scans every itemprice row for the largest item_price_list_id and returns one more; with ids
    ''' 3, 7 and 5 it returns 8, and with no rows max stays 0 so it returns 1. If an exception
    ''' occurs, it shows the message and returns 0.
    ''' </summary>
    Function get_new_id() As Integer
        Try
            Dim lastrow = dst_price_list.Tables("itemprice").Rows
            Dim max As Integer
            For Each row As DataRow In lastrow
                If row("item_price_list_id") > max Then
                    max = row("item_price_list_id")
                End If

            Next
            Return max + 1
        Catch ex As Exception

            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function
    Sub load_price_list()
        Try
            Dim procedureName As String = "load_inv_price_list_master"
            Dim sqlComm As New SqlClient.SqlCommand(procedureName, Connect)
            sqlComm.CommandType = CommandType.StoredProcedure
            Dim da As New SqlClient.SqlDataAdapter(sqlComm)
            Dim dt As New DataSet
            da.Fill(dt, "load_inv_price_list_master")
            Dim src = New BindingSource
            src.DataSource = dt
            src.DataMember = "load_inv_price_list_master"
            If Not IsNothing(selected_price_list) Then
                ' selected_price_list is spliced into the filter text, so it must be a
                ' comma-separated id list such as "2,5"; those price lists are hidden from the
                ' combo.
                src.Filter = "price_list_master_id not in (" & selected_price_list & ")"
            End If

            cmb_price_list.DataSource = src

            ' The en_name column is shown unless Selected_Language is "other", which switches to
            ' the ar_name column.
            If Not Selected_Language = "other" Then
                cmb_price_list.DisplayMember = "price_list_master_en_name"

            Else
                cmb_price_list.DisplayMember = "price_list_master_ar_name"
            End If
            cmb_price_list.ValueMember = "price_list_master_id"

        Catch ex As Exception

            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub frm_edit_item_price_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Me.DesignMode Then
            Exit Sub
        End If
        load_price_list()

        ' Zero means a new entry; otherwise the filter narrows the source to that single row, and
        ' the bindings write into it on every property change.
        If item_price_list_id <> 0 Then
            Dim bs = New BindingSource(dst_price_list, "itemprice")
            Dim navigator = New BindingNavigator(bs)
            navigator.BindingSource.Filter = "item_price_list_id=" & item_price_list_id

            cmb_price_list.DataBindings.Add("SelectedValue", navigator.BindingSource.Current, "price_list_master_id", True, DataSourceUpdateMode.OnPropertyChanged)
            txt_sales_price.DataBindings.Add("Text", navigator.BindingSource.Current, "sales_price", True, DataSourceUpdateMode.OnPropertyChanged)
            txt_net_price.DataBindings.Add("Text", navigator.BindingSource.Current, "net_price", True, DataSourceUpdateMode.OnPropertyChanged)
            txt_discount.DataBindings.Add("Text", navigator.BindingSource.Current, "max_discount", True, DataSourceUpdateMode.OnPropertyChanged)
            chk_active.DataBindings.Add("Checked", navigator.BindingSource.Current, "active", True, DataSourceUpdateMode.OnPropertyChanged)
        End If


    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim pricelist_id As Integer
        ' The chosen id is kept before the list is reloaded, because reloading replaces the data
        ' source and its selection; afterwards it is reselected, or set to 0 if nothing numeric
        ' was selected.
        If IsNumeric(cmb_price_list.SelectedValue) Then
            pricelist_id = cmb_price_list.SelectedValue
        End If
        Dim frm = New frm_price_list_names
        frm.ShowDialog()
        load_price_list()
        cmb_price_list.SelectedValue = pricelist_id
    End Sub

    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        If item_price_list_id = 0 Then
            ' A new entry needs a chosen price list; without one the click does nothing and the
            ' form stays open.
            If cmb_price_list.SelectedItem Is Nothing Then
                Exit Sub
            End If
            item_price_list_id = get_new_id()
            ' Values are passed by position, so their order must match the itemprice column order;
            ' "new" fills the final column.
            dst_price_list.Tables("itemprice").Rows.Add(cmb_price_list.SelectedItem("price_list_master_en_name"), cmb_price_list.SelectedItem("price_list_master_ar_name"), txt_sales_price.Text, txt_net_price.Text, txt_discount.Text, item_price_list_id, item_master_id, barcode_master_id, cmb_price_list.SelectedValue, chk_active.Checked, "new")
        Else
            Dim row As DataRow
            ' The bound controls have already updated this row, so only the two name columns need
            ' copying from the chosen price list.
            row = dst_price_list.Tables("itemprice").Select("item_price_list_id=" & item_price_list_id)(0)
            If Not IsNothing(row) Then
                row("price_list_master_en_name") = cmb_price_list.SelectedItem("price_list_master_en_name")
                row("price_list_master_ar_name") = cmb_price_list.SelectedItem("price_list_master_ar_name")
            End If
        End If
        ' Setting DialogResult closes the modal form and tells the caller to keep the changes.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        DialogResult = DialogResult.Cancel
    End Sub
End Class
