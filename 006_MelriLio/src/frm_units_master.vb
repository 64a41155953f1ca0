' Shows unit records from a SQL Server stored procedure in a grid and edits them through text
' boxes and a check box. Loading fills a new DataSet, binds the grid to its table and then clears
' the fields. Double-clicking a row copies its id and values into the fields. The update button
' sends the fields to a second stored procedure and then reloads the grid. unit_master_id is the
' shared state that links selecting, clearing and saving a row.
Imports System.Data.SqlClient
Public Class frm_units_master
    Dim id As Integer
    ''' <summary>
    ''' A new DataSet is assigned on each load, so rows from an earlier fill are not kept.
    ''' </summary>
    Dim mydst As DataSet
    Public unit_master_id As Integer


    Public Sub load_units_master()
        Try

            mydst = New DataSet
            Dim query As String
            query = "load_inv_unit_master"
            Dim Cmd As SqlCommand = New SqlCommand(query, Connect)
            Cmd.CommandType = CommandType.StoredProcedure
            Dim MyDataAdapter As SqlDataAdapter = New SqlDataAdapter(Cmd)
            MyDataAdapter.Fill(mydst, "inv_unit_master")

            ' Binding by table name needs the DataMember to match the name given to Fill.
            DataGridView1.DataSource = mydst
            DataGridView1.DataMember = "inv_unit_master"
            ' These columns are hidden but stay in the row cells, which the double-click handler
            ' reads.
            DataGridView1.Columns("unit_master_id").Visible = False
            DataGridView1.Columns("active").Visible = False

            ' Clearing after each load resets the id to zero, so a save right after a reload is
            ' reported as an insert.
            Clear_form()
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Public Sub update_units_master()
        Try

            Dim Query As String
            Query = "update_inv_unit_master"
            Dim Cmd As New SqlCommand(Query, Connect)
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Parameters.AddWithValue("@unit_master_id", unit_master_id)
            Cmd.Parameters.AddWithValue("@unit_master_en_name", txt_unit_name.Text)
            Cmd.Parameters.AddWithValue("@unit_master_ar_name", txt_other_name.Text)
            Cmd.Parameters.AddWithValue("@unit_master_descr", txt_description.Text)
            Cmd.Parameters.AddWithValue("@active", chk_active.Checked)
            Cmd.ExecuteNonQuery()
            ' The message depends only on the id held before the call, not on what the procedure
            ' did.
            If unit_master_id = 0 Then
                MsgBox("Successfully inserted record")
            Else
                MsgBox("Successfully updated record")
            End If
            load_units_master()
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub

    Private Sub frm_units_master_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Skips the database call while the form is shown in the designer.
        If Not Me.DesignMode Then
            load_units_master()
        End If
    End Sub

    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        If Not IsNothing(DataGridView1.CurrentRow) Then
            Dim selectedrow As DataGridViewRow
            selectedrow = DataGridView1.CurrentRow
            ' Keeping the row id here makes the next save report an update instead of an insert.
            unit_master_id = selectedrow.Cells("unit_master_id").Value
            txt_unit_name.Text = IsNull(selectedrow.Cells("unit_master_en_name").Value, "")
            txt_other_name.Text = IsNull(selectedrow.Cells("unit_master_ar_name").Value, "")
            txt_description.Text = IsNull(selectedrow.Cells("unit_master_descr").Value, "")
            chk_active.Checked = IsNull(selectedrow.Cells("active").Value, 1)

        End If
    End Sub

    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView1.SelectionChanged

    End Sub
    Public Sub Clear_form()
        unit_master_id = 0
        txt_unit_name.Text = ""
        txt_other_name.Text = ""
        txt_description.Text = ""
        ' A cleared form defaults to an active record.
        chk_active.Checked = True
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles btn_clear_record.Click
        Clear_form()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs)
        If unit_master_id = 0 Then

            update_units_master()
        End If

    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click
        update_units_master()
    End Sub

    Private Sub btn_delete_record_Click(sender As Object, e As EventArgs) Handles btn_delete_record.Click

    End Sub
End Class
