Imports System.Data.SqlClient
''' <summary>Finds a stock transfer document: the finder of inv_transfere_header documents.</summary>
Public Class frm_find_transfere_doc
    Inherits frm_find_purchase_request

    ''' <summary>
    ''' The inherited Find lists requests (type 1) of current_branch_id, which the transfer and the
    ''' purchase request screens don't set. This runs after it on the same events, and on Load once
    ''' the caller has set document_type_id, and lists that type's documents of every branch.
    ''' </summary>
    Private Sub find_documents(sender As Object, e As EventArgs) Handles Me.Load, DateTimePicker1.ValueChanged, rd_open_doc.CheckedChanged, rd_post_doc.CheckedChanged
        Try
            Dim dt As New DataSet
            Dim com As New SqlCommand("SELECT sys_branch_master.branch_master_en_name, inv_transfere_header.doc_ref, inv_transfere_header.doc_id, inv_transfere_header.doc_date FROM  inv_transfere_header INNER JOIN sys_branch_master ON inv_transfere_header.branch_master_id = sys_branch_master.branch_master_id  where inv_transfere_header.status = @status and doc_date = convert(datetime,@doc_date) and document_type_id = @document_type_id", Connect)
            com.Parameters.Add("@doc_date", Format(DateTimePicker1.Value, date_frmt))
            com.Parameters.Add("@status", get_state())
            com.Parameters.Add("@document_type_id", document_type_id)
            Dim dt_da As New SqlDataAdapter(com)
            dt_da.Fill(dt, "inv_transfere_header")
            DataGridView1.DataSource = dt
            DataGridView1.DataMember = "inv_transfere_header"
            If DataGridView1.Rows.Count > 0 Then
                DataGridView1.Focus()
                DataGridView1.Rows(0).Selected = True
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
End Class
