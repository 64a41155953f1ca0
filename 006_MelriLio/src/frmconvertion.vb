' Turns the rows of TABLE_1 into Select Case text for both directions of a one-character mapping,
' and copies either block to the clipboard on request. Another button chains MySecurity.Crypt,
' Set_, Get_ and MySecurity.DeCrypt, showing each stage in its own box.
Imports MaxSecurity

Public Class frmconvertion
    Public Sub load_tables()

        Dim tabquery As String

        Dim cmd As SqlClient.SqlCommand

        Try

            ' Uses the shared Connect connection, and each row must have obj and val columns.
            tabquery = "select * from TABLE_1"
            cmd = New SqlClient.SqlCommand(tabquery, Connect)
            Dim da As New SqlClient.SqlDataAdapter(cmd)

            Dim ds As New DataSet
            da.Fill(ds, "tables")
            txtupdateboard.Clear()
            txtupdateboard2.Clear()
            For Each dr As DataRow In ds.Tables(0).Rows


                ' Spaces are removed first, then the implicit String-to-Char conversion keeps only
                ' the first character, so "a b" becomes 'a'.
                Dim q As Char = dr("obj").ToString.Replace(" ", "")
                Dim w As Char = dr("val").ToString.Replace(" ", "")
                ' Output is appended to boxes that were cleared before the loop.
                txtupdateboard.AppendText("Case " & Chr(34) & q & Chr(34) & vbCrLf)
                txtupdateboard.AppendText("Return " & Chr(34) & w & Chr(34) & vbCrLf)


                ' The second box swaps the roles, giving the reverse lookup from val back to obj.
                txtupdateboard2.AppendText("Case " & Chr(34) & w & Chr(34) & vbCrLf)
                txtupdateboard2.AppendText("Return " & Chr(34) & q & Chr(34) & vbCrLf)
            Next

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)

        End Try


    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        load_tables()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Selecting all first makes Copy put the whole generated block on the clipboard.
        txtupdateboard.SelectAll()
        txtupdateboard.Copy()

    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        txtupdateboard2.SelectAll()
        txtupdateboard2.Copy()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        TextBox2.Text = MySecurity.Crypt(TextBox1.Text)
        TextBox3.Text = Set_(TextBox2.Text)

        TextBox4.Text = Get_(TextBox3.Text)
        TextBox5.Text = MySecurity.DeCrypt(TextBox4.Text)
        ' Decrypts the Set_ output directly, without Get_.
        TextBox6.Text = MySecurity.DeCrypt(TextBox3.Text)

    End Sub
End Class
