' Runs the load_inv_stock_allocation_report stored procedure for the date range typed on this
' form, loads the rows into a DataSet, binds them to one of two Crystal report layouts chosen by
' radio button, and opens the result in a new frm_rpt_view window.
Imports System.Data.SqlClient

Public Class pop_load_inv_stock_allocation_report
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub btn_preview_report_Click(sender As System.Object, e As System.EventArgs) Handles btn_preview_report.Click
        Try
            Dim sql As String = "load_inv_stock_allocation_report"

            Dim cmd As New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            ' @doc_ref is always an empty string, and each date falls back to an empty string when
            ' its text is not a valid date.
            cmd.Parameters.Add("@doc_ref", "")
            If IsDate(Me.dt_from.TextBox1.Text) Then
                cmd.Parameters.Add("@fdate", Me.dt_from.TextBox1.Text)
            Else
                cmd.Parameters.Add("@fdate", "")
            End If

            If IsDate(Me.dt_to.TextBox1.Text) Then
                cmd.Parameters.Add("@tdate", Me.dt_to.TextBox1.Text)
            Else
                cmd.Parameters.Add("@tdate", "")
            End If


            Dim report As New CrystalDecisions.CrystalReports.Engine.ReportClass
            Dim ds As New DataSet
            Dim da As New SqlDataAdapter(cmd)

            ' If neither radio button is checked, report stays the empty ReportClass created
            ' above.
            If rd_bydate.Checked = True Then
                report = New rpt_load_inv_stock_allocation_report
            End If
            If rd_bydocref.Checked = True Then
                report = New rpt_load_inv_stock_allocation_by_doc_ref_report
            End If

            da.Fill(ds, "load_inv_stock_allocation_report")
            Dim frm As New frm_rpt_view
            report.SetDataSource(ds)
            frm.CrystalReportViewer1.ReportSource = report
            ' The raw date text is passed even when it failed IsDate, and seecost receives the
            ' CheckBox1 CheckState value.
            report.SetParameterValue("fromdate", Me.dt_from.TextBox1.Text)
            report.SetParameterValue("todate", Me.dt_to.TextBox1.Text)
            report.SetParameterValue("seecost", Me.CheckBox1.CheckState)
            frm.Show()

        Catch ex As Exception
            ' Any failure stops before frm.Show, so no viewer opens and only the message box
            ' appears.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
