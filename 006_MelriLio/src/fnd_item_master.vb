''' <summary>
''' Item finder: the items whose barcode (exactly, with Exactly_Barcode) or name match txt_find,
''' through find_inv_item_master; the grid fills as txt_find changes. OK gives the row in
''' selected_record (item_master_id, barcode, names, unit, factor, ...).
''' </summary>
Public Class fnd_item_master
    Inherits myform
    ''' <summary>
    ''' When set, the procedure is asked to search by "barcode", and any returned row whose barcode
    ''' differs from txt_find is then removed.
    ''' </summary>
    Public Exactly_Barcode As Boolean
    Public selected_record As DataGridViewRow
    Public inventory_master_id As Integer
    ''' <summary>
    ''' Taken from mymodule when the form is constructed.
    ''' </summary>
    Public branch_master_id As Integer = mymodule.branch_master_id

    Public Sub New()
        InitializeComponent()
        Try
            ' The price-list combo is bound only when dst_price_list holds that table. Otherwise
            ' it stays empty, the price filter in Find is skipped, and any binding error is
            ' ignored.
            If Not IsNothing(dst_price_list) AndAlso dst_price_list.Tables.Contains("inv_price_list_master") Then
                cmb_price_list.DataSource = dst_price_list.Tables("inv_price_list_master")
                cmb_price_list.DisplayMember = If(default_language_master_id = language_master.Arabic, "price_list_master_ar_name", "price_list_master_en_name")
                cmb_price_list.ValueMember = "price_list_master_id"
            End If
        Catch ex As Exception
        End Try
    End Sub

    Sub Find()
        Try
            Dim cmd As New SqlClient.SqlCommand("find_inv_item_master", Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@value", txt_find.Text)
            cmd.Parameters.AddWithValue("@finby", If(Exactly_Barcode, "barcode", "all"))
            ' At most 50 rows come back from the procedure.
            cmd.Parameters.AddWithValue("@topcount", 50)
            Dim dt As New DataTable("find_inv_item_master")
            dt.Load(cmd.ExecuteReader)
            If Exactly_Barcode AndAlso dt.Columns.Contains("barcode") Then
                ' Quotes are doubled so a value such as O'Neil keeps the filter expression valid.
                ' The deleted rows leave the table at AcceptChanges, before it is bound.
                For Each r As DataRow In dt.Select("barcode <> '" & txt_find.Text.Replace("'", "''") & "'")
                    r.Delete()
                Next
                dt.AcceptChanges()
            End If
            ' Keeps only rows of the chosen price list, and only when the result has that column
            ' and the combo holds a numeric value.
            If dt.Columns.Contains("price_list_master_id") AndAlso IsNumeric(cmb_price_list.SelectedValue) Then
                For Each r As DataRow In dt.Select("price_list_master_id <> " & CInt(cmb_price_list.SelectedValue))
                    r.Delete()
                Next
                dt.AcceptChanges()
            End If
            DataGridView1.DataSource = dt
            DataGridView1.BindingContext = If(DataGridView1.BindingContext, New BindingContext())
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txt_find_TextChanged(sender As Object, e As EventArgs) Handles txt_find.TextChanged
        ' Every change to txt_find runs the query again.
        Find()
    End Sub

    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click, DataGridView1.DoubleClick
        If IsNothing(DataGridView1.CurrentRow) Then Exit Sub
        ' The caller reads item_master_id, barcode and the other cells from this grid row.
        selected_record = DataGridView1.CurrentRow
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
