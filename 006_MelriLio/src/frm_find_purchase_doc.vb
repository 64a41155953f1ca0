''' <summary>
''' Finds a purchase document (purchase_header) of document_type_id: open or posted, whose
''' reference contains txt_find. OK gives the row (doc_ref, doc_id, ...) in selected_record.
''' </summary>
Public Class frm_find_purchase_doc
    Inherits myform
    ''' <summary>
    ''' Must be set by the caller before the form is shown, because Load runs the first search with
    ''' it.
    ''' </summary>
    Public document_type_id As Integer
    Public selected_record As DataGridViewRow

    Sub Find()
        Try
            ' Lists documents of this type for the branch_master_id in scope and the chosen
            ' status, whose reference contains the search text, newest first.
            Dim cmd As New SqlClient.SqlCommand("select doc_ref, doc_id, doc_date, doc_description, supplier_id, status from purchase_header where document_type_id = @document_type_id and branch_master_id = @branch_master_id and status = @status and doc_ref like @find order by doc_date desc", Connect)
            cmd.Parameters.AddWithValue("@document_type_id", document_type_id)
            cmd.Parameters.AddWithValue("@branch_master_id", branch_master_id)
            ' "p" when the posted option is checked, otherwise "o".
            cmd.Parameters.AddWithValue("@status", If(rd_post_doc.Checked, "p", "o"))
            ' The text is wrapped in % so it matches anywhere in doc_ref, and empty text lists
            ' every document. A % or _ typed by the user also acts as a LIKE wildcard.
            cmd.Parameters.AddWithValue("@find", "%" & txt_find.Text & "%")
            Dim dt As New DataTable("purchase_header")
            dt.Load(cmd.ExecuteReader)
            DataGridView1.DataSource = dt
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frm_find_purchase_doc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Find()
    End Sub

    Private Sub Filter_Changed(sender As Object, e As EventArgs) Handles txt_find.TextChanged, rd_post_doc.CheckedChanged
        ' The Visible check skips searches fired while the controls are set up before the form
        ' shows; Load does the first search.
        If Me.Visible Then Find()
    End Sub

    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click, DataGridView1.DoubleClick
        ' Nothing is returned when the grid has no current row, as when the search found no
        ' documents.
        If IsNothing(DataGridView1.CurrentRow) Then Exit Sub
        selected_record = DataGridView1.CurrentRow
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
