' A lookup dialog that searches document headers by reference or by date, previews the detail
' lines of the highlighted header, and hands the chosen header row back to the caller. Each
' keystroke in the search box reruns Find, which refills DataGridView1 from a stored procedure.
' Each selection change in that grid calls select_transfere_document, which loads the document
' into dst_doc and shows its details in dg_grn_details. Enter, Escape and Down behave the same on
' the form, the search box and the grid. Both queries run on the shared Connect connection.
Imports MelriLio.mymodule
Imports System.Data.SqlClient
Public Class frm_copy_purchase_request_items
    ''' <summary>
    ''' Set only just before the dialog closes with OK, so callers should check DialogResult before
    ''' reading it.
    ''' </summary>
    Public selected_record As DataGridViewRow
    ''' <summary>
    ''' Defaults to 1 and is sent to the search procedure, so callers can set it before showing the
    ''' form to search another document type.
    ''' </summary>
    Public document_type_id As Integer = 1
    Dim dst_doc As DataSet
    Public Sub Find()

        Try

            Dim FindQuery As String
            Dim findby As String
            ' The procedure is told which field to match the typed text against, either doc_ref or
            ' doc_date.
            If rd_doc_ref.Checked = True Then findby = "doc_ref"
            If rd_doc_date.Checked = True Then findby = "doc_date"

            Dim da As SqlClient.SqlDataAdapter
            Dim ds As New DataSet
            Dim FindCmd As SqlClient.SqlCommand

            FindQuery = "find_inv_transfere_header"
            FindCmd = New SqlClient.SqlCommand(FindQuery, Connect)
            FindCmd.Parameters.Add("@value", txt_find.Text)
            FindCmd.Parameters.Add("@findby", findby)
            FindCmd.Parameters.Add("@topcount", 200)
            FindCmd.Parameters.Add("@document_type_id", document_type_id)
            If rd_open_doc.Checked Then FindCmd.Parameters.Add("@status", "o") Else FindCmd.Parameters.Add("@status", "p")
            FindCmd.CommandType = CommandType.StoredProcedure
            da = New SqlClient.SqlDataAdapter
            da.SelectCommand = FindCmd
            Dim dst = New DataSet
            da.Fill(ds, "find_inv_transfere_header")
            ' Binding to the DataSet needs DataMember set to the same table name used in Fill.
            DataGridView1.DataSource = ds
            DataGridView1.DataMember = "find_inv_transfere_header"

            ' Selecting the first match lets Enter accept it right away.
            If DataGridView1.Rows.Count > 0 Then

                DataGridView1.Focus()
                DataGridView1.Rows(0).Selected = True

            End If

        Catch ex As Exception

            ' Errors are shown rather than rethrown, so if Fill fails the grid keeps its earlier
            ' results.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)

        End Try

    End Sub

    Private Sub btn_select_Click(sender As Object, e As EventArgs) Handles btn_select.Click

        ' With no current row, for example after a search with no matches, the dialog stays open.
        If Not IsNothing(DataGridView1.CurrentRow) Then

            selected_record = DataGridView1.CurrentRow
            Me.DialogResult = Windows.Forms.DialogResult.OK

        End If

    End Sub

    Private Sub txt_find_KeyDown(sender As Object, e As KeyEventArgs) Handles txt_find.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                btn_select_Click(sender, New EventArgs)
            Case (Keys.Escape)
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Case Keys.Down
                DataGridView1.Focus()
        End Select
    End Sub

    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.Enter Then

            btn_select_Click(sender, New EventArgs)

        End If
    End Sub

    Private Sub txt_find_TextChanged(sender As Object, e As EventArgs) Handles txt_find.TextChanged
        Find()
        ' Find moves focus to the grid when there are matches, so focus is put back here so typing
        ' can go on.
        txt_find.Focus()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        If Not IsNothing(DataGridView1.CurrentRow) Then

            selected_record = DataGridView1.CurrentRow
            Me.DialogResult = Windows.Forms.DialogResult.OK

        End If
    End Sub

    Private Sub frm_copy_purchase_request_items_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                btn_select_Click(sender, New EventArgs)
            Case (Keys.Escape)
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Case Keys.Down
                DataGridView1.Focus()
        End Select

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
    Public Sub select_transfere_document()

        Try

            Dim qr As String
            Dim cmd As SqlClient.SqlCommand
            dst_doc = New DataSet

            qr = "load_inv_transfere_header"
            cmd = New SqlClient.SqlCommand(qr, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            ' The search result must include a doc_ref column for this lookup to work.
            cmd.Parameters.Add("@doc_ref", DataGridView1.CurrentRow.Cells("doc_ref").Value)

            Dim da = New SqlClient.SqlDataAdapter(cmd)
            ' When a procedure returns several result sets, Fill names the first table as given
            ' and the rest with numeric suffixes. The procedure must return at least three tables,
            ' or the renames below throw into the catch block.
            da.Fill(dst_doc, "load_inv_transfere_header")
            dst_doc.Tables(1).TableName = "details"
            dst_doc.Tables(2).TableName = "units"

            dg_grn_details.DataSource = dst_doc
            dg_grn_details.DataMember = "details"

            ' Every column is hidden and locked, then only the listed ones are shown again. Each
            ' listed name must exist in the details table, or the lookup returns Nothing and the
            ' property access throws.
            For Each c As DataGridViewColumn In dg_grn_details.Columns

                c.Visible = False
                c.ReadOnly = True

            Next
            dg_grn_details.Columns("factor").Visible = True
            dg_grn_details.Columns("item_master_id").Visible = True
            dg_grn_details.Columns("qty").Visible = True
            dg_grn_details.Columns("basic_unit_name").Visible = True
            ' Any value other than "arabic" shows the English name columns.
            If Selected_Language = "arabic" Then
                dg_grn_details.Columns("item_master_ar_name").Visible = True
                dg_grn_details.Columns("unit_master_ar_name").Visible = True
                dg_grn_details.Columns("unit_master_ar_name").ReadOnly = True
                dg_grn_details.Columns("unit_master_ar_name").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)
            Else
                dg_grn_details.Columns("item_master_en_name").Visible = True
                dg_grn_details.Columns("unit_master_en_name").Visible = True
                dg_grn_details.Columns("unit_master_en_name").ReadOnly = True
                dg_grn_details.Columns("unit_master_en_name").DefaultCellStyle.BackColor = Color.FromArgb(200, 200, 250)

            End If


        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' This also fires while Find rebinds the grid, so each search reloads the details for the new
    ''' current row.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView1.SelectionChanged

        If Not IsNothing(DataGridView1.CurrentRow) Then
            select_transfere_document()
        End If
    End Sub
End Class
