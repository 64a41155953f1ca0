' Runs whatever SQL is typed into the text box, either executing it silently or loading its
' results into the grid, and shows any error as a message.
Imports System.Data.SqlClient
Public Class frm_excut
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Using cn As SqlConnection = conn.Get_Connection
            Using cmd As New SqlCommand(RichTextBox1.Text, cn)
            ' A checked rd_query means the text runs with no result shown.
            If rd_query.Checked = True Then
                cmd.ExecuteNonQuery()
            Else
                Dim getdata As New SqlDataAdapter(cmd)
                Dim ds As New DataSet
                getdata.Fill(ds, "query")
                ' Binding with DataMember "query" shows only the first result set, the table that
                ' Fill named.
                DataGridView1.DataSource = ds
                DataGridView1.DataMember = "query"
            End If
            cn.Close()
            cn.Dispose()
            cmd.Dispose()
            End Using
            End Using
        Catch ex As Exception
            mymodule.MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)

        End Try
    End Sub
End Class
