' Builds a goods-received report from filters chosen on this form and shows it in a viewer window.
' The preview button sends the status, the date range and a comma-separated list of specification
' names to the load_grn_header_report stored procedure. It fills a DataSet with the result and
' binds it to one of four Crystal report layouts, picked by radio button. The selection button
' fills the specification list from a tree dialog.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Public Class pop_load_inv_grn_report
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub
    Function get_status() As String
        ' Any state other than rd_open sends "p".
        If rd_open.Checked Then
            Return "o"
        Else
            Return "p"
        End If
    End Function
    Private Sub btn_preview_report_Click(sender As Object, e As EventArgs) Handles btn_preview_report.Click
        Try
            Dim sql As String = "load_grn_header_report"
            Dim cmd As New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@doc_ref", "")
            cmd.Parameters.Add("@status", get_status)
            ' Text that is not a date, such as "abc", is sent as an empty string instead.
            If IsDate(dt_from.TextBox1.Text) Then
                cmd.Parameters.Add("@fdate", dt_from.TextBox1.Text)
            Else
                cmd.Parameters.Add("@fdate", "")
            End If
            If IsDate(dt_to.TextBox1.Text) Then
                cmd.Parameters.Add("@tdate", dt_to.TextBox1.Text)
            Else
                cmd.Parameters.Add("@tdate", "")
            End If
            cmd.Parameters.Add("@specifications_array", Me.TextBox1.Text)

            Dim rpt As New ReportClass
            Dim ds As New System.Data.DataSet
            Dim da As New SqlDataAdapter(cmd)
            ' These checks run in order, so if more than one were checked, the last matching one
            ' would set the layout.
            If Me.rd_date_branch_column2.Checked Then
                rpt = New rpt_grn_header_by_doc_ref_branch_columns
            End If
            If rd_bydate.Checked Then
                rpt = New rpt_inv_grn_per_inventory_report
            End If
            If rd_bydocref.Checked Then
                rpt = New rpt_inv_grn_header_by_doc_ref_report

            End If
            If rd_date_branch_column.Checked Then
                rpt = New rpt_inv_grn_header_by_doc_ref_branch_column_report

            End If
            da.Fill(ds, "load_inv_transfere_header_report")
            Dim v As New frm_rpt_view

            ' The report gets the whole DataSet. Its parameters get the raw date text, even when
            ' that text was sent to the procedure as empty.
            rpt.SetDataSource(ds)
            v.CrystalReportViewer1.ReportSource = rpt
            rpt.SetParameterValue("fromdate", dt_from.TextBox1.Text)
            rpt.SetParameterValue("todate", dt_to.TextBox1.Text)
            rpt.SetParameterValue("seecost", Me.CheckBox1.CheckState)
            v.Show()

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        Dim total_specification_selected As String
        Dim frm As New frm_select_specification
        If frm.ShowDialog = DialogResult.OK Then

            Dim hash As Hashtable = get_tree_selected_items(frm.TreeView1)
            Dim val As System.Windows.Forms.TreeNode
            For Each val In hash.Values
                ' The first node's name starts the list and later names are added after a comma,
                ' so A, B, C gives "A,B,C". The order follows the Hashtable, not the tree.
                If IsNothing(total_specification_selected) Then
                    total_specification_selected = val.Name
                Else
                    total_specification_selected = total_specification_selected & "," & val.Name
                End If

            Next
            Me.TextBox1.Text = total_specification_selected

        End If
    End Sub
End Class
