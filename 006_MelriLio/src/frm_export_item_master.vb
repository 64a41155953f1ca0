''' <summary>
''' Writes the items table (dst_items, sheet "Sheet1") to filepath as a tab-separated sheet,
''' showing its progress, and closes with OK.
''' </summary>
Public Class frm_export_item_master
    Public Enum Process_Mode
        Export
    End Enum
    ''' <summary>
    ''' Export is the only mode defined, so this is always Export.
    ''' </summary>
    Public ProcessMode As Process_Mode = Process_Mode.Export
    Public dst_items As DataTable
    Public filepath As String

    Private Sub frm_export_item_master_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            ' The maximum is kept at least 1 so that an empty table still gives the bar a valid
            ' range.
            ProgressBar1.Maximum = Math.Max(dst_items.Rows.Count, 1)
            ' False overwrites any existing file at filepath with UTF-8 text.
            Using w As New System.IO.StreamWriter(filepath, False, System.Text.Encoding.UTF8)
                w.WriteLine(String.Join(vbTab, dst_items.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
                For Each r As DataRow In dst_items.Rows
                    ' Tabs, CR and LF inside values become spaces, so each row stays on one line
                    ' with the same column count as the header. Null values are written as empty
                    ' text.
                    w.WriteLine(String.Join(vbTab, r.ItemArray.Select(Function(v) Convert.ToString(v).Replace(vbTab, " ").Replace(vbCr, " ").Replace(vbLf, " "))))
                    ProgressBar1.Value = Math.Min(ProgressBar1.Value + 1, ProgressBar1.Maximum)
                Next
            End Using
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            ' On any failure the message is shown and the dialog closes with Cancel, leaving
            ' whatever part of the file was already written.
            Me.DialogResult = DialogResult.Cancel
        End Try
    End Sub
End Class
