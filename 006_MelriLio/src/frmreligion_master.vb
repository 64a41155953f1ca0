' Provides a form for viewing, adding and editing rows of hr_religion_master. On load it binds
' every row to the grid and clears the fields. Double-clicking a grid row loads that record into
' the text boxes. The save button sends the boxes to a stored procedure. txtreligion_id holds the
' current record's key, with "0" marking a new record, and both Select_Record and the save and
' clear handlers read or set it.
Imports System.Data.SqlClient
Public Class frmreligion_master
    ''' <summary>
    ''' Fills a DataSet under the table name "hr_religion_master" and binds the grid through it, so
    ''' DataMember must match the name passed to Fill.
    ''' </summary>
    Sub Fill_Grid()
        Try
            Dim StrSql As String
            StrSql = "select *  from  hr_religion_master"
            Dim SqlCmd As New SqlClient.SqlCommand(StrSql, Connect)
            Dim SqlDa As New SqlClient.SqlDataAdapter

            SqlDa.SelectCommand = SqlCmd

            Dim DS As New DataSet
            SqlDa.Fill(DS, "hr_religion_master")

            DataGridView1.DataSource = DS

            DataGridView1.DataMember = "hr_religion_master"

            ' The column exists only after DataMember is set, so this line must come last. A
            ' hidden column still keeps its cell values for the double-click handler.
            DataGridView1.Columns("religion_id").Visible = False
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Sub
    Function Valid() As Boolean

    End Function
    Private Sub frmreligion_master_Load(sender As Object, e As EventArgs) Handles Me.Load
        Fill_Grid()
        ' Runs after the grid is filled so the form opens in new-record state with id "0".
        btn_clear_record_Click(sender, New System.EventArgs())
    End Sub
    Sub Select_Record(ByVal Id As Integer)
        Try
            Dim StrSql As String
            StrSql = "select * from hr_religion_master where religion_id=@religion_id"
            Dim SqlCmd As New SqlCommand(StrSql, Connect)
            SqlCmd.CommandType = CommandType.Text
            SqlCmd.Parameters.Add("@religion_id", SqlDbType.Int).Value = Id

            Dim SqlDa As New SqlClient.SqlDataAdapter(SqlCmd)

            Dim DS As New DataSet
            SqlDa.Fill(DS, "hr_religion_master")

            ' If no row matches the id, the text boxes keep whatever they held before.
            If DS.Tables.Count > 0 AndAlso DS.Tables(0).Rows.Count > 0 Then
                Dim currentRow As DataRow = DS.Tables(0).Rows(0)

                txtreligion_id.Text = currentRow("religion_id")
                txtreligion_name.Text = IsNull(currentRow("religion_en_name"), "")
                txtreligion_ar_name.Text = IsNull(currentRow("religion_ar_name"), "")

            End If

            SqlCmd.Dispose()
            DS.Dispose()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        Try
            ' Reads the key from the hidden religion_id column of the selected row.
            Select_Record(DataGridView1.CurrentRow.Cells("religion_id").Value)
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click
        ' OrElse short-circuits, so a new record with id "0" saves without asking, while an
        ' existing record needs a Yes first.
        If txtreligion_id.Text = "0" OrElse MsgBox("are you sure saving", MsgBoxStyle.YesNo, MessageBoxIcon.None) = DialogResult.Yes Then

2:
            Try

                Dim SqlCmd As SqlCommand
                Dim r As String = "update_hr_religion_master"
                SqlCmd = New SqlCommand(r, Connect)
                SqlCmd.CommandType = CommandType.StoredProcedure
                ' The same procedure is called for id 0 and for existing ids; the code after it
                ' treats id 0 as a newly added row.
                SqlCmd.Parameters.Add("@religion_id", SqlDbType.Int).Value = txtreligion_id.Text
                SqlCmd.Parameters.Add("@religion_en_name", SqlDbType.NVarChar).Value = txtreligion_name.Text
                SqlCmd.Parameters.Add("@religion_ar_name", SqlDbType.NVarChar).Value = txtreligion_ar_name.Text
                SqlCmd.Parameters.Add("@emp_id", SqlDbType.Int).Value = login_emp_id
                SqlCmd.ExecuteNonQuery()
                If txtreligion_id.Text = "0" Then
                    ' Sorting by descending id picks the newest row with both names, so if rows 5
                    ' and 9 share the names, 9 is chosen.
                    SqlCmd = New SqlCommand("select top 1 religion_id from hr_religion_master where religion_en_name=@religion_en_name and religion_ar_name=@religion_ar_name order by religion_id desc", Connect)
                    SqlCmd.Parameters.Add("@religion_en_name", SqlDbType.NVarChar).Value = txtreligion_name.Text
                    SqlCmd.Parameters.Add("@religion_ar_name", SqlDbType.NVarChar).Value = txtreligion_ar_name.Text
                    Dim newId As Object = SqlCmd.ExecuteScalar()
                    ' If no row is found, the box stays at "0".
                    If newId IsNot Nothing AndAlso Not IsDBNull(newId) Then txtreligion_id.Text = newId.ToString()
                End If
                Fill_Grid()
                MsgBox("successfully action", MsgBoxStyle.OkOnly, MessageBoxIcon.None)

            Catch ex As Exception
                MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            End Try
        End If

    End Sub

    Private Sub btn_clear_record_Click(sender As Object, e As EventArgs) Handles btn_clear_record.Click
        ' The integer 0 becomes the text "0", which the save handler checks as the new-record
        ' marker.
        txtreligion_id.Text = 0
        txtreligion_name.Text = ""
        txtreligion_ar_name.Text = ""
    End Sub

End Class
