' Search dialog for allocation documents. Each change to the search text runs a stored procedure
' and binds its result to the grid, passing the search text, the chosen search column, a top count
' of 20, the caller's document_type_id and an open-or-other status flag. The select button, Enter
' and a double-click all take the grid's current row. They put it in selected_record and close
' with OK. Escape or the cancel button closes with Cancel.
Imports System.Data.SqlClient


Public Class frm_find_allocation_doc
    Public selected_record As DataGridViewRow
    Public document_type_id As Integer

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Sub Find()
        Try
            Dim find_By As String
            ' Each checked radio button overwrites find_By, so if several were checked the later
            ' test would win.
            If rd_doc_ref.Checked Then find_By = "doc_ref"
            If rd_supplier_id.Checked Then find_By = "supplier_id"

            If rd_doc_date.Checked Then find_By = "doc_date"

            Dim ds As New DataSet
            Dim qry As String

            Dim cmd As SqlCommand

            Dim da As SqlDataAdapter

            qry = "find_inv_allocation_header"
            cmd = New SqlCommand(qry, Connect)
            cmd.Parameters.Add("@value", txt_find.Text)
            cmd.Parameters.Add("@findby", find_By)
            cmd.Parameters.Add("@topcount", 20)
            cmd.Parameters.Add("@document_type_id", document_type_id)

            ' The open-document radio sends status "o"; any other choice sends "p".
            If rd_open_doc.Checked Then
                cmd.Parameters.Add("@status", "o")

            Else
                cmd.Parameters.Add("@status", "p")
            End If


            cmd.CommandType = CommandType.StoredProcedure
            da = New SqlDataAdapter()
            da.SelectCommand = cmd
            Dim ds2 As New DataSet

            da.Fill(ds, "find_inv_allocation_header")


            Me.DataGridView1.DataSource = ds
            ' The DataMember must match the table name given to Fill, or the grid shows no rows.
            Me.DataGridView1.DataMember = "find_inv_allocation_header"
            If DataGridView1.Rows.Count > 0 Then
                ' Focus goes to the grid here, but the text-change handler sets it back to the
                ' text box so typing can continue.
                DataGridView1.Focus()
                DataGridView1.Rows(0).Selected = True
            End If
        Catch ex As Exception
            MsgBox(ex, Microsoft.VisualBasic.MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub btn_select_Click(sender As Object, e As EventArgs) Handles btn_select.Click


        ' If there is no current row, the dialog stays open and selected_record keeps its old
        ' value.
        If Not IsNothing(DataGridView1.CurrentRow) Then
            selected_record = DataGridView1.CurrentRow
            Me.DialogResult = DialogResult.OK
        End If
    End Sub


    Private Sub txt_find_KeyDown(sender As Object, e As KeyEventArgs) Handles txt_find.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                btn_select_Click(sender, New System.EventArgs)
            Case Keys.Down
                DataGridView1.Focus()
            Case Keys.Escape
                Me.DialogResult = DialogResult.Cancel

        End Select
    End Sub

    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            btn_select_Click(sender, New System.EventArgs)
        End If
    End Sub

    Private Sub txt_find_TextChanged(sender As Object, e As EventArgs) Handles txt_find.TextChanged
        ' Each keystroke queries the database again.
        Find()
        txt_find.Focus()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click

        Me.DialogResult = DialogResult.Cancel

    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        If Not IsNothing(DataGridView1.CurrentRow) Then
            selected_record = DataGridView1.CurrentRow
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub frm_find_allocation_doc_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                btn_select_Click(sender, New System.EventArgs)
            Case Keys.Down
                DataGridView1.Focus()
            Case Keys.Escape
                Me.DialogResult = DialogResult.Cancel
        End Select
    End Sub


End Class
