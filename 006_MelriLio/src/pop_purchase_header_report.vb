' Lets the user build comma-separated lists of item and supplier ids through multi-select picker
' dialogs and choose an optional date range. It then runs the purchase_header_report stored
' procedure and binds the result to one of two Crystal reports, picked by radio button. The report
' opens in a separate viewer form.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Public Class pop_purchase_header_report
    ''' <summary>
    ''' Opens the item picker. On OK it adds each selected row's item_master_id plus a comma, so the
    ''' text reads like "3,7," with a trailing comma. If ids are already present, the user chooses:
    ''' Yes appends, No replaces, and Cancel keeps the old list.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim selectitem As fnd_multi_item_master = New fnd_multi_item_master
        If (selectitem.ShowDialog = Windows.Forms.DialogResult.OK) Then
            If TextBox1.Text <> "" Then
                Dim myans As DialogResult
                myans = MsgBox("You already select some item ,are you want to append selected item list with currenct  item list?", MsgBoxStyle.YesNoCancel, MessageBoxIcon.None)
                Select Case myans

                    ' Cancel discards the new selection and leaves the existing text as it is.
                    Case Windows.Forms.DialogResult.Cancel
                    Case Windows.Forms.DialogResult.Yes
                        For Each dtrow As DataRow In selectitem.selected_item_dataset.Tables(0).Rows
                            ' Appending does not remove repeats. For example, "3," plus picks 3
                            ' and 9 becomes "3,3,9,".
                            TextBox1.Text = TextBox1.Text & dtrow("item_master_id") & ","
                        Next
                    Case Windows.Forms.DialogResult.No
                        ' The box is cleared first so the new picks replace the old list.
                        TextBox1.Text = ""
                        For Each dtrow As DataRow In selectitem.selected_item_dataset.Tables(0).Rows
                            TextBox1.Text = TextBox1.Text & dtrow("item_master_id") & ","
                        Next
                End Select
            Else
                For Each dtrow As DataRow In selectitem.selected_item_dataset.Tables(0).Rows
                    TextBox1.Text = TextBox1.Text & dtrow("item_master_id") & ","
                Next
            End If
        Else

        End If
        ' The picker is disposed on both the OK and the cancel path, after its dataset has been
        ' read.
        selectitem.Dispose()
    End Sub

    Private Sub btn_preview_report_Click(sender As Object, e As EventArgs) Handles btn_preview_report.Click
        Try
            Dim sql As String = "purchase_header_report"
            Dim sqlcmd As SqlCommand = New SqlCommand(sql, Connect)
            sqlcmd.CommandType = CommandType.StoredProcedure


            ' The raw text, including its trailing comma, is sent as is. It is an empty string
            ' when nothing was picked.
            sqlcmd.Parameters.Add("@item_master_id_array", CObj(TextBox1.Text))

            ' A date is sent only when IsDate accepts the text. Otherwise the procedure gets an
            ' empty string rather than DBNull.
            If IsDate(dt_from.TextBox1.Text) Then
                sqlcmd.Parameters.Add("@fdate", CObj(dt_from.TextBox1.Text))
            Else
                sqlcmd.Parameters.Add("@fdate", CObj(""))
            End If

            If IsDate(dt_to.TextBox1.Text) Then
                sqlcmd.Parameters.Add("@tdate", CObj(dt_to.TextBox1.Text))
            Else
                sqlcmd.Parameters.Add("@tdate", CObj(""))
            End If

            Dim sqlds As DataSet = New DataSet
            Dim sqlad As SqlDataAdapter = New SqlDataAdapter(sqlcmd)

            ' A plain ReportClass is the fallback when neither radio button is checked. rd_summary
            ' is tested last, so it would win if both were set.
            Dim rptrpt As ReportClass = New ReportClass
            If rd_bydocref.Checked Then rptrpt = New rpt_purchase_header_report
            If rd_summary.Checked Then rptrpt = New rpt_purchase_header_report_summary



            ' The result set is loaded into a table named purchase_header_report inside the
            ' dataset given to the report.
            sqlad.Fill(sqlds, "purchase_header_report")

            Dim myview As frm_rpt_view = New frm_rpt_view
            rptrpt.SetDataSource(sqlds)
            ' The report's "curr" parameter receives the currency decimal setting from mymodule.
            rptrpt.SetParameterValue("curr", mymodule.currency_decimal)
            myview.CrystalReportViewer1.ReportSource = rptrpt
            ' Show is modeless, so this form stays usable while the report is open.
            myview.Show()
        Catch ex As Exception
            ' Any failure in the query or the report setup is reported in a message box instead of
            ' being raised.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same pick, append or replace flow as the item button, but collects supplier_id
    ''' values into txt_supplier.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim selectitem As fnd_multi_supplier_master = New fnd_multi_supplier_master
        If (selectitem.ShowDialog = Windows.Forms.DialogResult.OK) Then
            If txt_supplier.Text <> "" Then
                Dim myans As DialogResult
                myans = MsgBox("You already select some supplier ,are you want to append selected supplier list with currenct supplier list?", MsgBoxStyle.YesNoCancel, MessageBoxIcon.None)
                Select Case myans
                    Case Windows.Forms.DialogResult.Cancel
                    Case Windows.Forms.DialogResult.Yes
                        For Each dtrow As DataRow In selectitem.selected_item_dataset.Tables(0).Rows
                            txt_supplier.Text = txt_supplier.Text & dtrow("supplier_id") & ","
                        Next
                    Case Windows.Forms.DialogResult.No
                        txt_supplier.Text = ""
                        For Each dtrow As DataRow In selectitem.selected_item_dataset.Tables(0).Rows
                            txt_supplier.Text = txt_supplier.Text & dtrow("supplier_id") & ","
                        Next
                End Select
            Else
                For Each dtrow As DataRow In selectitem.selected_item_dataset.Tables(0).Rows
                    txt_supplier.Text = txt_supplier.Text & dtrow("supplier_id") & ","
                Next
            End If
        Else

        End If
        selectitem.Dispose()
    End Sub

    Private Sub btn_close_Click(sender As Object, e As EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub
End Class
