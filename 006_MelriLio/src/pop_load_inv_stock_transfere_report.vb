' Builds and previews a stock-transfer report from filters chosen on this form: an open or other
' status, an optional date range, a report layout picked by radio button, and a comma-separated
' specification list. The preview handler passes these filters to a stored procedure, fills a
' DataSet, binds it to the chosen Crystal report and opens it in a viewer form. The specification
' list comes from a tree-selection dialog.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient

Public Class pop_load_inv_stock_transfere_report

    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Any state other than rd_open checked, including none checked, yields "p".
    ''' </summary>
    Public Function get_status() As String
        If rd_open.Checked = True Then
            get_status = "o"
        Else
            get_status = "p"
        End If
    End Function


    Private Sub btn_preview_report_Click(sender As Object, e As EventArgs) Handles btn_preview_report.Click

        Try
            Dim proc_name As String
            proc_name = "load_inv_transfere_header_report"
            Dim xcmd As New SqlCommand(proc_name, Connect)
            xcmd.CommandType = CommandType.StoredProcedure
            xcmd.Parameters.Add("@doc_ref", "") '''empty
            xcmd.Parameters.Add("@status", get_status()) ''' o/p
            ' Missing or non-date text is sent as an empty string, so the procedure always gets
            ' every parameter.
            If IsDate(dt_from.TextBox1.Text) Then
                xcmd.Parameters.Add("@fdate", dt_from.TextBox1.Text)
            Else
                xcmd.Parameters.Add("@fdate", "")
            End If
            If IsDate(dt_to.TextBox1.Text) Then
                xcmd.Parameters.Add("@tdate", dt_to.TextBox1.Text)
            Else
                xcmd.Parameters.Add("@tdate", "")
            End If
            xcmd.Parameters.Add("@specifications_array", TextBox1.Text)

            Dim report As New ReportClass
            Dim ds As New DataSet
            '''' send data
            Dim x_da As New SqlDataAdapter(xcmd)
            ' Later checks override earlier ones; if none is checked, the bare ReportClass is
            ' used.
            If rd_date_branch_column2.Checked Then
                report = New rpt_inv_transfere_header_by_doc_ref_branch_columns
            End If
            If rd_bydate.Checked Then
                report = New rpt_inv_transfere_per_inventory_report
            End If
            If rd_bydocref.Checked Then
                report = New rpt_inv_transfere_header_by_doc_ref_report
            End If
            If rd_date_branch_column.Checked Then
                report = New rpt_inv_transfere_header_by_doc_ref_branch_column_report

            End If

            x_da.Fill(ds, "load_inv_transfere_header_report")
            Dim print_obj As New frm_rpt_view
            report.SetDataSource(ds)
            print_obj.CrystalReportViewer1.ReportSource = report
            ' Raw text is passed even when it is not a valid date.
            report.SetParameterValue("fromdate", dt_from.TextBox1.Text)
            report.SetParameterValue("todate", dt_to.TextBox1.Text)
            ' The CheckState value is passed, not a Boolean.
            report.SetParameterValue("seecost", CheckBox1.CheckState)
            print_obj.Show()

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Sub
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        Dim x_specification As String
        Dim obj As New frm_select_specification

        If obj.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim x_list As Hashtable = get_tree_selected_items(obj.TreeView1)
            ' Nodes named A and B give "A,B"; the order follows Hashtable enumeration, not tree
            ' order.
            For Each Node As TreeNode In x_list.Values
                If IsNothing(x_specification) Then
                    x_specification = Node.Name
                Else
                    x_specification = x_specification + "," + Node.Name
                End If
            Next
            ' With nothing selected, x_specification stays Nothing, so the box is cleared.
            TextBox1.Text = x_specification
        End If


    End Sub
End Class
