''' <summary>
''' Shows an HTML document in a browser control, with buttons to print it, preview the printout, and
''' hide table rows whose balance is zero.
''' </summary>
Public Class frm_html_preview
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        WebBrowser1.ShowPrintDialog()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        WebBrowser1.ShowPrintPreviewDialog()
    End Sub

    Private Sub btn_action_Click(sender As Object, e As EventArgs) Handles btn_action.Click
        ' Each row is paired with its balance element by the number shared in their ids, for
        ' example "row7" and "balance7".
        Dim table_rows = WebBrowser1.Document.GetElementsByTagName("tr")
        For Each val As HtmlElement In table_rows
            Dim bals = val.Children.GetElementsByName("balance")
            If IsNothing(val.Id) = False AndAlso val.Id.Contains("row") = True Then
                ' Any text left after removing "row" must convert to an Integer, or this line
                ' throws.
                Dim rowIndex As Integer = val.Id.Replace("row", "")
                Dim balanceEl = WebBrowser1.Document.GetElementById("balance" & rowIndex)

                ' Rows without a matching balance element stay visible.
                If IsNothing(balanceEl) = False AndAlso IsNull(balanceEl.InnerText, 0) = 0 Then
                    WebBrowser1.Document.GetElementById("row" & rowIndex).Style = "Display:none"
                End If

            End If
        Next
    End Sub
End Class
