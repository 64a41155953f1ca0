''' <summary>
''' Lets the user pick items and then preview an assembly cost report for them. The button builds a
''' comma-separated list of item ids in TextBox1. The preview button passes that text to a stored
''' procedure and shows the result in one of two Crystal reports, chosen by the details checkbox.
''' </summary>
Public Class frm_item_assembly_cost

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim fnd As New fnd_multi_item_master
        If fnd.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Me.TextBox1.Text <> "" Then
                ' Yes appends the new ids to the existing list, No clears the list first, and
                ' Cancel keeps the list unchanged. Duplicate ids are not removed.
                Dim answer As DialogResult = MsgBox("You already select some item ,are you want to append selected item list with currenct  item list?", MsgBoxStyle.YesNoCancel, MessageBoxIcon.None)
                Select Case answer
                    Case Windows.Forms.DialogResult.Cancel
                        fnd.Dispose()
                        Exit Sub
                    Case Windows.Forms.DialogResult.Yes

                        For Each row As DataRow In fnd.selected_item_dataset.Tables(0).Rows
                            ' Each id gets a trailing comma, so picking ids 4 then 9 gives "4,9,".
                            Me.TextBox1.Text &= row.Item("item_master_id") & ","
                        Next
                    Case Windows.Forms.DialogResult.No
                        Me.TextBox1.Text = ""
                        For Each row As DataRow In fnd.selected_item_dataset.Tables(0).Rows
                            Me.TextBox1.Text &= row.Item("item_master_id") & ","
                        Next
                End Select
            Else
                For Each row As DataRow In fnd.selected_item_dataset.Tables(0).Rows
                    Me.TextBox1.Text &= row.Item("item_master_id") & ","
                Next
            End If
        End If
        fnd.Dispose()
    End Sub

    Private Sub btn_preview_report_Click(sender As Object, e As EventArgs) Handles btn_preview_report.Click
        Try
            Dim report_name As String = "load_inv_item_master_assembly_cost_report"
            Dim rptcmd As New SqlClient.SqlCommand(report_name, Connect)
            rptcmd.CommandType = CommandType.StoredProcedure
            ' The whole TextBox1 text goes to the procedure as one string, including the trailing
            ' comma.
            rptcmd.Parameters.Add("@item_array", Me.TextBox1.Text)
            Dim myDS As New DataSet
            Dim rptDA As New SqlClient.SqlDataAdapter(rptcmd)
            Dim rptdoc As New CrystalDecisions.CrystalReports.Engine.ReportClass
            ' Checked picks the cost report class, otherwise the recipe report; both are bound to
            ' the same dataset.
            If showdetails.Checked = True Then
                rptdoc = New rpt_inv_item_recipe_cost
            Else
                rptdoc = New rpt_inv_item_recipe
            End If

            rptDA.Fill(myDS, report_name)

            'report data 
            Dim doreport As New frm_rpt_view
            rptdoc.SetDataSource(myDS)
            doreport.CrystalReportViewer1.ReportSource = rptdoc
            ' CheckState is passed as the parameter value, so Unchecked is 0 and Checked is 1.
            rptdoc.SetParameterValue("seedetails", showdetails.CheckState)
            'run the report
            doreport.Show()

        Catch ex As Exception
            ' Any failure in the query or the report setup is shown in a message box instead of
            ' being thrown.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
End Class
