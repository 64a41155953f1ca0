' Builds a closing inventory report filtered by items, suppliers and a date range. Two picker
' handlers gather the ids of the rows chosen in a dialog into comma-terminated lists held in
' TextBox1 and txt_supplier, either appending to or replacing an earlier list. The preview handler
' sends those lists and the dates to a stored procedure, fills a DataSet and binds it to a report
' shown in a viewer form. The text boxes are the only state shared between handlers, so picks must
' be made before preview to take effect.
Imports System.Data.SqlClient
Public Class pop_closing_inventory_report
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim fnd_item As fnd_multi_item_master
        fnd_item = New fnd_multi_item_master

        ' Only an OK result changes TextBox1; any other dialog result leaves the list untouched.
        If fnd_item.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If TextBox1.Text <> "" Then
                Dim result As DialogResult = MsgBox("You already select some item ,are you want to append selected item list with currenct  item list?", MsgBoxStyle.YesNoCancel, MessageBoxIcon.None)

                ' Cancel keeps the existing list and discards the new picks.
                If result = System.Windows.Forms.DialogResult.Cancel Then

                ElseIf result = System.Windows.Forms.DialogResult.Yes Then

                    For Each item_row As DataRow In fnd_item.selected_item_dataset.Tables(0).Rows
                        ' Each id gets a trailing comma, so picking ids 5 and 9 onto "3," gives
                        ' "3,5,9,"; ids already listed can repeat.
                        TextBox1.Text = TextBox1.Text & item_row("item_master_id") & ","
                    Next

                ElseIf result = System.Windows.Forms.DialogResult.No Then
                    ' No means replace, so the old list is cleared before the new ids are added.
                    TextBox1.Text = ""
                    For Each item_row As DataRow In fnd_item.selected_item_dataset.Tables(0).Rows
                        TextBox1.Text = TextBox1.Text & item_row("item_master_id") & ","
                    Next
                End If

            Else
                For Each item_row As DataRow In fnd_item.selected_item_dataset.Tables(0).Rows
                    TextBox1.Text = TextBox1.Text & item_row("item_master_id") & ","
                Next

            End If

        End If
        ' The dialog is disposed whatever the result, after its selected rows have been read.
        fnd_item.Dispose()
    End Sub

    Private Sub btn_preview_report_Click(sender As Object, e As EventArgs) Handles btn_preview_report.Click
        Try
            Dim cmd As SqlCommand
            Dim query As String
            query = "rpt_closing_inventory_report"


            cmd = New SqlCommand(query, Connect)
            cmd.CommandType = CommandType.StoredProcedure

            ' The raw text is sent with its trailing comma, and an empty box sends an empty
            ' string.
            cmd.Parameters.Add("@item_master_id_array", TextBox1.Text)
            cmd.Parameters.Add("@supplier_id_array", txt_supplier.Text)

            ' A blank or unparseable date is sent as an empty string rather than the typed text.
            If IsDate(dt_from.TextBox1.Text) = True Then
                cmd.Parameters.Add("@fdate", dt_from.TextBox1.Text)
            Else
                cmd.Parameters.Add("@fdate", "")
            End If
            If IsDate(dt_to.TextBox1.Text) = True Then
                cmd.Parameters.Add("@tdate", dt_to.TextBox1.Text)
            Else
                cmd.Parameters.Add("@tdate", "")
            End If

            Dim ds As DataSet
            ds = New DataSet
            Dim da As SqlDataAdapter
            da = New SqlDataAdapter(cmd)

            Dim rptdoc As rpt_closing_inventory_report
            rptdoc = New rpt_closing_inventory_report

            da.Fill(ds, "rpt_closing_inventory_report")

            Dim view_frm As frm_rpt_view
            view_frm = New frm_rpt_view

            rptdoc.SetDataSource(ds)
            ' The checkbox state enum, not a name, is passed as the storename parameter.
            rptdoc.SetParameterValue("storename", chk_branch_name.CheckState)
            view_frm.CrystalReportViewer1.ReportSource = rptdoc
            view_frm.Show()

        Catch ex As Exception
            ' Any failure in the query or report shows a message and opens no viewer.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim fnd_item As fnd_multi_supplier_master
        fnd_item = New fnd_multi_supplier_master

        If fnd_item.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Same append, replace or cancel flow as the item picker, built from supplier_id.
            If txt_supplier.Text <> "" Then
                Dim result As DialogResult = MsgBox("You already select some supplier ,are you want to append selected supplier list with currenct supplier list?", MsgBoxStyle.YesNoCancel, MessageBoxIcon.None)

                If result = System.Windows.Forms.DialogResult.Cancel Then

                ElseIf result = System.Windows.Forms.DialogResult.Yes Then

                    For Each item_row As DataRow In fnd_item.selected_item_dataset.Tables(0).Rows
                        txt_supplier.Text = txt_supplier.Text & item_row("supplier_id") & ","
                    Next

                ElseIf result = System.Windows.Forms.DialogResult.No Then
                    txt_supplier.Text = ""
                    For Each item_row As DataRow In fnd_item.selected_item_dataset.Tables(0).Rows
                        txt_supplier.Text = txt_supplier.Text & item_row("supplier_id") & ","
                    Next
                End If

            Else
                For Each item_row As DataRow In fnd_item.selected_item_dataset.Tables(0).Rows
                    txt_supplier.Text = txt_supplier.Text & item_row("supplier_id") & ","
                Next
            End If
        End If
        fnd_item.Dispose()
    End Sub
End Class
