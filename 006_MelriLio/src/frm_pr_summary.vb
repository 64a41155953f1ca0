' Shows a chosen day's posted transfer documents for the current branch, together with the item
' lines of whichever one is selected. Changing the date runs Find, which fills the upper grid.
' Each selection change in that grid runs select_transfere_document, which loads that document
' through a stored procedure into dst_doc and binds its details table to the lower grid. Because
' dst_doc is rebuilt on every selection, it always reflects the last document loaded.
Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

Public Class frm_pr_summary
    ''' <summary>
    ''' Holds the last loaded document: the header table first, followed by tables renamed details
    ''' and units.
    ''' </summary>
    Public dst_doc As DataSet
    ''' <summary>
    ''' Lists the chosen day's posted transfer documents of type 1 for the current branch. The date is sent
    ''' as text in date_frmt and converted by the server, so that format must be one the server's
    ''' convert can read.
    ''' </summary>
    Sub Find()
        Try
            Dim ds As New DataSet
            Dim sql As String
            sql = "SELECT sys_branch_master.branch_master_en_name, inv_transfere_header.doc_ref, inv_transfere_header.doc_id, inv_transfere_header.doc_date FROM  inv_transfere_header INNER JOIN sys_branch_master ON inv_transfere_header.branch_master_id = sys_branch_master.branch_master_id  where inv_transfere_header.status = @status and doc_date = convert(datetime,@doc_date) and document_type_id = 1 and inv_transfere_header.branch_master_id=@current_branch_id"
            Dim cmd As New SqlCommand(sql, Connect)
            cmd.Parameters.Add("@doc_date", Format(DateTimePicker1.Value, date_frmt))
            cmd.Parameters.Add("@status", "p")
            cmd.Parameters.Add("@current_branch_id", branch_master_id)
            cmd.CommandType = CommandType.Text

            Dim ad As New SqlDataAdapter
            ad.SelectCommand = cmd
            Dim ds1 As New DataSet
            ad.Fill(ds, "inv_transfere_header")
            DataGridView1.DataSource = ds
            DataGridView1.DataMember = "inv_transfere_header"
            ' An empty result skips focusing and selecting, since there is no first row to select.
            If DataGridView1.Rows.Count > 0 Then
                DataGridView1.Focus()
                ' Binding and selecting the first row can raise SelectionChanged, which loads that
                ' row's lines.
                DataGridView1.Rows(0).Selected = True
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    Sub select_transfere_document()
        Try
            dst_doc = New DataSet
            Dim sql As String
            sql = "load_inv_transfere_header"
            Dim cmd As New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            ' The document is looked up by the doc_ref cell of the current header row.
            cmd.Parameters.Add("@doc_ref", DataGridView1.CurrentRow.Cells("doc_ref").Value)
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dst_doc, "load_inv_transfere_header")
            ' Fill names the extra result sets load_inv_transfere_header1 and
            ' load_inv_transfere_header2, so this renaming needs the procedure to return at least
            ' three result sets.
            dst_doc.Tables(1).TableName = "details"
            dst_doc.Tables(2).TableName = "units"
            dg_grn_details.DataSource = dst_doc
            dg_grn_details.DataMember = "details"
            ' Every column starts hidden and read-only, and only the columns named below are
            ' shown; a missing column name raises an error that the catch reports.
            For Each column As DataGridViewColumn In dg_grn_details.Columns
                column.Visible = False
                column.ReadOnly = True
            Next
            dg_grn_details.Columns("factor").Visible = True
            dg_grn_details.Columns("item_master_id").Visible = True
            dg_grn_details.Columns("qty").Visible = True
            dg_grn_details.Columns("basic_unit_name").Visible = True
            ' Only the value "arabic" shows Arabic names; any other language shows English ones.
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

    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        ' CurrentRow can be Nothing, for example while the grid is empty or being rebound.
        If Not IsNothing(DataGridView1.CurrentRow) Then
            select_transfere_document()
        End If
    End Sub
 
    ''' <summary>
    ''' Every date change reloads the header list.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        Find()
    End Sub
End Class
