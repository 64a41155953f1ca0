' Maintains the sys_tax_master table through a form with a grid and edit fields. Loading or
' clearing the form resets the fields and refills the grid from the table. Double-clicking a grid
' row copies it into the fields, and the update button saves the fields back. The save runs one
' SQL batch in a transaction on the shared Connect connection: it inserts when no row has the id
' in txt_id and updates otherwise. The form is then cleared, so the grid shows the result.
Imports System.Data.SqlClient
Imports MelriLio.code

Public Class frm_tax_master
    Dim tax_group_trans As SqlTransaction


    ''' <summary>
    ''' Resets the id to 0, so the next save inserts a new row unless a row with tax_id 0 exists,
    ''' then refreshes the grid.
    ''' </summary>
    Sub Clear_form()
        txt_id.Text = 0
        txt_en_name.Text = ""
        txt_ar_name.Text = ""
        NumericUpDown1.Value = 0
        Load_tax_Master()

    End Sub
    Sub Load_tax_Master()
        Try
            Dim dt As New DataTable
            ' Reads through the shared Connect connection, which must already be open for
            ' ExecuteReader to succeed; a failure only shows a message and leaves the grid as it
            ' was.
            Dim cmd As New SqlCommand("Select * From sys_tax_master;", Connect)
            cmd.CommandType = CommandType.Text
            dt.Load(cmd.ExecuteReader)

            DataGridView1.DataSource = dt
            cmd.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles btn_clear_record.Click
        Clear_form()
    End Sub

    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click

        Dim cmd As SqlCommand = Connect.CreateCommand
        ' The transaction is set on the command before it runs, because SqlClient rejects a
        ' command that lacks the connection's pending transaction.
        tax_group_trans = Connect.BeginTransaction("update_tax_master")
        cmd.Connection = Connect
        cmd.Transaction = tax_group_trans

        Try

            If txt_id.Text <> "0" Then
                Dim data_id As Integer = txt_id.Text
            End If

            Dim sql_text As String = "declare @check int  ;"
            sql_text &= "set @check = (select count(tax_id) from sys_tax_master where tax_id=@tax_id); ;"

            ' After Clear_form, txt_id holds 0, the count finds no row, and a new row is inserted
            ' without a tax_id; after a double-click loads id 5, the count is 1 and row 5 is
            ' updated.
            sql_text &= "if @check = 0   begin   insert into sys_tax_master (  tax_en_name, tax_ar_name, percentage) values  (  @tax_en_name, @tax_ar_name, @percentage) end ;"

            sql_text &= "if @check > 0   begin   update sys_tax_master set  tax_en_name=@tax_en_name, tax_ar_name=@tax_ar_name, percentage=@percentage  where tax_id=@tax_id   end  ;"

            cmd.CommandText = sql_text

            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@tax_id", txt_id.Text)
            cmd.Parameters.Add("@tax_en_name", txt_en_name.Text)
            cmd.Parameters.Add("@tax_ar_name", txt_ar_name.Text)
            cmd.Parameters.Add("@percentage", NumericUpDown1.Value)

            cmd.ExecuteNonQuery()
            ' Commit happens only after the batch succeeds; an exception skips it, and the
            ' uncommitted transaction is disposed in the handlers below.
            tax_group_trans.Commit()
            tax_group_trans.Dispose()
            MsgBox("Updated successfully", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Clear_form()

        Catch ex As Exception
            Try
                tax_group_trans.Dispose()
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Catch sqlEx As SqlException
                If tax_group_trans.Connection IsNot Nothing Then
                    Console.WriteLine("An exception of type " & sqlEx.GetType().ToString() & " was encountered while attempting to roll back the transaction.")
                End If
            End Try

        Finally
            tax_group_trans.Dispose()
        End Try
    End Sub

    Private Sub frm_tax_master_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Clear_form()

    End Sub

    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick

        Try

            If IsNothing(DataGridView1.CurrentRow) = False Then
                With DataGridView1.CurrentRow
                    ' These column names must match the ones returned by the select in
                    ' Load_tax_Master.
                    txt_id.Text = .Cells("tax_id").Value
                    txt_en_name.Text = .Cells("tax_en_name").Value
                    txt_ar_name.Text = .Cells("tax_ar_name").Value
                    NumericUpDown1.Value = IsNull(.Cells("percentage").Value, 0)
                End With

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Keyboard_Show()

    End Sub

    Private Sub btn_close_Click(sender As Object, e As EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Display_Desktop()

    End Sub
End Class
