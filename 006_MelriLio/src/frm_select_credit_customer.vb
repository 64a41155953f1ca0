' Lets the user pick a credit customer from a grid and closes with OK only once a row is current.
' The radio buttons and the search box both feed one search routine. Each radio button stores its
' Tag as the search flag, and that flag is sent with the box text to the find_credit_customer
' stored procedure. The result replaces the grid's data.
Imports System.Data.SqlClient
Imports MelriLio.conn
Imports MelriLio.mymodule
Public Class frm_select_credit_customer
    Dim get_find_flag As String
    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' With no current row the dialog stays open, so a caller that gets OK can read
        ' DataGridView1.CurrentRow.
        If IsNothing(DataGridView1.CurrentRow) = True Then
        Else
            Me.DialogResult = DialogResult.OK
        End If
    End Sub
    Sub find_credit_customer()
        Try
            Dim ds As New DataSet
            Dim con As SqlConnection = Get_Connection()
            Dim cmd As SqlCommand
            Dim da As SqlDataAdapter
            Dim sql As String
            sql = "find_credit_customer"
            cmd = New SqlCommand(sql, con)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@flag", get_find_flag)
            cmd.Parameters.Add("@find", txt_find.Text)
            da = New SqlDataAdapter(cmd)
            ' The table name given here must match the DataMember set below, or the grid binds to
            ' nothing.
            da.Fill(ds, "find_credit_customer")

            SqlConnection.ClearAllPools()

            con.Close()
            con.Dispose()
            cmd.Dispose()
            DataGridView1.DataSource = ds
            DataGridView1.DataMember = "find_credit_customer"
        Catch ex As Exception
            ' On failure the grid keeps its previous results.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    Private Sub rd_all_CheckedChanged(sender As Object, e As EventArgs) Handles rd_all.CheckedChanged
        ' CheckedChanged also fires for the button being unchecked, so this test stops a second
        ' search with the old flag.
        If sender.checked = True Then
            get_find_flag = sender.tag
            find_credit_customer()
        End If
    End Sub

    Private Sub rd_mobile_CheckedChanged(sender As Object, e As EventArgs) Handles rd_mobile.CheckedChanged
        If sender.checked = True Then
            get_find_flag = sender.tag
            find_credit_customer()
        End If
    End Sub

    Private Sub rd_name_CheckedChanged(sender As Object, e As EventArgs) Handles rd_name.CheckedChanged
        If sender.checked = True Then
            get_find_flag = sender.tag
            find_credit_customer()
        End If
    End Sub

    Private Sub rd_phone_CheckedChanged(sender As Object, e As EventArgs) Handles rd_phone.CheckedChanged
        If sender.checked = True Then
            get_find_flag = sender.tag
            find_credit_customer()
        End If
    End Sub

    Private Sub txt_find_TextChanged(sender As Object, e As EventArgs) Handles txt_find.TextChanged
        ' Every keystroke runs a new database query.
        find_credit_customer()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim s As New frm_add_new_customer
        s.ShowDialog()
        ' Setting the text raises TextChanged, so the grid is searched again for the new name
        ' under the current flag.
        txt_find.Text = s.txt_customer_name.Text
    End Sub
End Class
