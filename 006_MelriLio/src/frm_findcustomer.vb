''' <summary>
''' Finds the customers of a phone number (TextBox1) through find_called_customer, the lookup
''' the call-centre panel uses; the chosen row gives customer_id, address_id and mobile.
''' </summary>
Public Class frm_findcustomer
    Inherits myform
    Sub Find()
        Try
            Dim cmd As New SqlClient.SqlCommand("find_called_customer", Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@phone", TextBox1.Text)
            Dim dt As New DataTable("find_called_customer")
            dt.Load(cmd.ExecuteReader)
            DataGridView1.DataSource = dt
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frm_findcustomer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Find()
    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then Find()
    End Sub

    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click, DataGridView1.DoubleClick
        If DataGridView1.SelectedRows.Count > 0 Then Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
