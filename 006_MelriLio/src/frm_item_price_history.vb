''' <summary>
''' Builds a comma-separated list of item ids in TextBox1 from a multi-item picker, then runs the
''' stored procedure load_price_list_report with that list and two optional dates and shows the
''' result in a Crystal report viewer. TextBox1 is the only state the two handlers share, so items
''' should be picked before previewing. Each id is followed by a comma, so picking ids 4 and 9 gives
''' "4,9,".
''' </summary>
Public Class frm_item_price_history
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim multi_item As New fnd_multi_item_master
        Dim dlg_result As DialogResult

        If multi_item.ShowDialog = Windows.Forms.DialogResult.OK Then
            If TextBox1.Text <> "" Then
                ' Yes appends the new ids to the current list and No replaces the list. Cancel
                ' matches no case, so the text stays unchanged.
                dlg_result = MsgBox("You already select some item ,are you want to append selected item list with currenct  item list?", MsgBoxStyle.YesNoCancel, MessageBoxIcon.None)
                Select Case dlg_result
                    Case Windows.Forms.DialogResult.Yes
                        For Each row As DataRow In multi_item.selected_item_dataset.Tables(0).Rows
                            Me.TextBox1.Text = Me.TextBox1.Text & row("item_master_id") & ","

                        Next
                    Case Windows.Forms.DialogResult.No
                        Me.TextBox1.Text = ""
                        For Each row As DataRow In multi_item.selected_item_dataset.Tables(0).Rows
                            Me.TextBox1.Text = Me.TextBox1.Text & row("item_master_id") & ","

                        Next
                End Select

            Else
                For Each row As DataRow In multi_item.selected_item_dataset.Tables(0).Rows
                    Me.TextBox1.Text = Me.TextBox1.Text & row("item_master_id") & ","

                Next
            End If

        End If
        ' The picker is disposed whether or not OK was chosen.
        multi_item.Dispose()
    End Sub

    Private Sub btn_preview_report_Click(sender As Object, e As EventArgs) Handles btn_preview_report.Click
        Try


            Dim com As String = "load_price_list_report"
            Dim Command As New SqlClient.SqlCommand(com, Connect)
            Command.CommandType = CommandType.StoredProcedure
            ' The list is passed exactly as shown, including its trailing comma, or empty if
            ' nothing was picked.
            Command.Parameters.Add("@item_master_id_array", TextBox1.Text)

            ' A date that fails IsDate is still sent, as an empty string.
            If IsDate(dt_from.TextBox1.Text) Then
                Command.Parameters.Add("@fdate", dt_from.TextBox1.Text)
            Else
                Command.Parameters.Add("@fdate", "")
            End If

            If IsDate(dt_to.TextBox1.Text) Then
                Command.Parameters.Add("@tdate", dt_to.TextBox1.Text)
            Else
                Command.Parameters.Add("@tdate", "")
            End If
            Dim Ds As New DataSet
            Dim Da As New SqlClient.SqlDataAdapter(Command)
            Da.Fill(Ds, "load_price_list_report")

            Dim report As New rpt_inv_item_price_list

            report.SetDataSource(Ds)

            Dim view As New frm_rpt_view
            view.CrystalReportViewer1.ReportSource = report
            view.Show()
        Catch ex As Exception
            ' Any failure in the query or the report lands here, and no viewer is opened.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Sub
End Class
