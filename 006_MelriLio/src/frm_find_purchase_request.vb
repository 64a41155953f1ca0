' Lets the user pick a transfer document header for the current branch by date and by status (open
' or posted), previews its detail lines, and hands the chosen row back to the caller. Changing the
' date or checking a status radio button reruns Find, which fills the upper grid. Each selection
' change in that grid calls select_transfere_document, which loads that document's lines into the
' lower grid through a stored procedure. Enter, a double-click or the select button store the row
' in selected_record and close with DialogResult OK, while the cancel button closes with Cancel.
' The caller must set current_branch_id before any search, since the query filters on it.
Imports System.Data.SqlClient
Public Class frm_find_purchase_request
    ''' <summary>
    ''' Set only when a row is confirmed, so the caller should read it after an OK result.
    ''' </summary>
    Public selected_record As DataGridViewRow
    Public document_type_id As Integer = 1
    Public current_branch_id As Integer
    ''' <summary>
    ''' Replaced on every selection change, so it holds the detail dataset of the last previewed
    ''' document.
    ''' </summary>
    Public dst_doc As DataSet
    Function get_state() As String
        Dim state As String
        If rd_open_doc.Checked Then
            state = "o"
        ElseIf rd_post_doc.Checked Then
            state = "p"
        End If
        Return state
    End Function
    Sub Find()
        Try
            Dim dt As New DataSet
            Dim sql As String

            sql = "SELECT sys_branch_master.branch_master_en_name, inv_transfere_header.doc_ref, inv_transfere_header.doc_id, inv_transfere_header.doc_date FROM  inv_transfere_header INNER JOIN sys_branch_master ON inv_transfere_header.branch_master_id = sys_branch_master.branch_master_id  where inv_transfere_header.status = @status and doc_date = convert(datetime,@doc_date) and document_type_id = 1 and inv_transfere_header.branch_master_id=@current_branch_id"

            Dim com As New SqlCommand(sql, Connect)
            ' The date is sent as text in date_frmt and converted on the server, so only doc_date
            ' values equal to that converted value match.
            com.Parameters.Add("@doc_date", Format(DateTimePicker1.Value, date_frmt))
            com.Parameters.Add("@status", get_state())
            com.Parameters.Add("@current_branch_id", current_branch_id)
            com.CommandType = CommandType.Text
            Dim dt_da = New SqlDataAdapter
            dt_da.SelectCommand = com
            Dim Ds = New DataSet
            ' The table name given here is the one DataMember selects on the next lines.
            dt_da.Fill(dt, "inv_transfere_header")
            DataGridView1.DataSource = dt
            DataGridView1.DataMember = "inv_transfere_header"
            If DataGridView1.Rows.Count > 0 Then
                DataGridView1.Focus()
                ' Selecting the first row raises SelectionChanged, which previews that document's
                ' lines.
                DataGridView1.Rows(0).Selected = True
            End If

        Catch ex As Exception
            ' On failure the error is shown and the grid keeps its previous contents.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub btn_select_Click(sender As Object, e As EventArgs) Handles btn_select.Click
        'send the selected row to the "selected_record" as value for form
        'set dialog result to OK
        If IsNothing(DataGridView1.CurrentRow) = False Then
            selected_record = DataGridView1.CurrentRow
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub txt_find_KeyDown(sender As Object, e As KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter in the search box acts the same as the select button.
                btn_select_Click(sender, New System.EventArgs)
            Case Keys.Escape
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Case Keys.Down
                DataGridView1.Focus()
        End Select
    End Sub

    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            btn_select_Click(sender, New System.EventArgs)
        End If

    End Sub

    Private Sub txt_find_TextChanged(sender As Object, e As EventArgs)
        Find()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        'send the selected row to the "selected_record" as value for form
        'set dialog result to OK
        If IsNothing(DataGridView1.CurrentRow) = False Then
            selected_record = DataGridView1.CurrentRow
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    Private Sub frm_find_purchase_request_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

    End Sub
    ''' <summary>
    ''' The procedure must return at least three result sets: the first keeps the fill name, and the
    ''' second and third are renamed by index to "details" and "units".
    ''' </summary>
    Public Sub select_transfere_document()
        Try
            dst_doc = New DataSet
            Dim sql As String
            sql = "load_inv_transfere_header"
            Dim cmd As New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            ' The document is looked up by its doc_ref, not by doc_id.
            cmd.Parameters.Add("@doc_ref", DataGridView1.CurrentRow.Cells("doc_ref").Value)
            Dim da = New SqlDataAdapter(cmd)
            da.Fill(dst_doc, "load_inv_transfere_header")
            dst_doc.Tables(1).TableName = "details"
            dst_doc.Tables(2).TableName = "units"
            dg_grn_details.DataSource = dst_doc
            dg_grn_details.DataMember = "details"


            ' Every column is hidden and locked first, then only a fixed set is shown, so any
            ' column named below must exist in the details result.
            For Each c As DataGridViewColumn In dg_grn_details.Columns
                c.Visible = False
                c.ReadOnly = True
            Next


            dg_grn_details.Columns("factor").Visible = True
            dg_grn_details.Columns("item_master_id").Visible = True
            dg_grn_details.Columns("qty").Visible = True
            dg_grn_details.Columns("basic_unit_name").Visible = True

            ' Selected_Language decides whether the Arabic or the English name columns are shown.
            If Selected_Language = "arabic" Then
                dg_grn_details.Columns("item_master_ar_name").Visible = True
                ' for readonly columns
                dg_grn_details.Columns("unit_master_ar_name").Visible = True
                dg_grn_details.Columns("unit_master_ar_name").ReadOnly = True
                dg_grn_details.Columns("unit_master_ar_name").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)
            Else
                dg_grn_details.Columns("item_master_en_name").Visible = True
                ' for readonly columns
                dg_grn_details.Columns("unit_master_en_name").Visible = True
                dg_grn_details.Columns("unit_master_en_name").ReadOnly = True
                dg_grn_details.Columns("unit_master_en_name").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' With no current row the detail grid is unbound and empties.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView1.SelectionChanged
        If IsNothing(DataGridView1.CurrentRow) = False Then
            select_transfere_document()
        Else
            dg_grn_details.DataSource = Nothing
        End If
    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        Find()
    End Sub

    Private Sub rd_open_doc_CheckedChanged(sender As Object, e As EventArgs) Handles rd_open_doc.CheckedChanged
        ' Switching radio buttons raises CheckedChanged on both, so only the newly checked one
        ' searches and Find runs once.
        If rd_open_doc.Checked = True Then
            Find()
        End If
    End Sub

    Private Sub rd_post_doc_CheckedChanged(sender As Object, e As EventArgs) Handles rd_post_doc.CheckedChanged
        If rd_post_doc.Checked = True Then
            Find()
        End If
    End Sub


End Class
