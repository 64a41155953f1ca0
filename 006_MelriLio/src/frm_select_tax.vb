''' <summary>Picks a tax (tax_id, tax_en_name, tax_ar_name, Perc) from sys_tax_master.</summary>
Public Class frm_select_tax
    Inherits myform
    Private Sub frm_select_tax_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The percentage column is renamed Perc, so the chosen row's cells are read as tax_id,
            ' tax_en_name, tax_ar_name and Perc.
            Dim cmd As New SqlClient.SqlCommand("select tax_id, tax_en_name, tax_ar_name, percentage as Perc from sys_tax_master", Connect)
            Dim dt As New DataTable("sys_tax_master")
            dt.Load(cmd.ExecuteReader)
            DataGridView1.DataSource = dt
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The button and a grid double-click both close with OK only when a row is selected; otherwise
    ''' nothing happens.
    ''' </summary>
    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click, DataGridView1.DoubleClick
        If DataGridView1.SelectedRows.Count > 0 Then Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
