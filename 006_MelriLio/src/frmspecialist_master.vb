' Maintains the hr_specialist_master table from a Windows form. The grid lists every row, a
' double-click copies a row into the three text boxes, and the save button writes the boxes back
' through a stored procedure. The id box holds the shared state: "0" marks a new entry and skips
' the save confirmation, while a loaded id is sent to the procedure and excluded from the
' duplicate-name checks. Valid runs the name checks before each save, and a successful save resets
' the boxes and reloads the grid.
Imports System.Data.SqlClient
Public Class frmspecialist_master

    Sub Fill_Grid()
        Try
            Dim Str_Qry As String = "select *  from hr_specialist_master"
            Dim cmd As New SqlCommand(Str_Qry, Connect)
            Dim dataAdapter As New SqlDataAdapter()
            dataAdapter.SelectCommand = cmd
            Dim dataSet As New DataSet()
            ' The DataSet table name must match the DataMember set below, or the grid would not
            ' find the rows to show.
            dataAdapter.Fill(dataSet, "hr_specialist_master")
            DataGridView1.DataSource = dataSet
            DataGridView1.DataMember = "hr_specialist_master"
            ' The id stays hidden in the grid but is still read from the selected row on
            ' double-click.
            DataGridView1.Columns("specialist_id").Visible = False
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when another row already has this name. After an exception it shows the message
    ''' and returns True, so the name is not accepted.
    ''' </summary>
    Function check_ar_name(ByVal ar_name As String) As Boolean
        Try
            ' The id filter stops a loaded record from clashing with its own name. For example,
            ' with id 5 loaded and the same name stored only in row 5, no rows come back, so the
            ' name is accepted.
            Dim Str_Qry As String = "select * from hr_specialist_master where specialist_ar_name=@specialist_ar_name and specialist_id <>@specialist_id"
            Dim cmd As New SqlCommand(Str_Qry, Connect)
            cmd.CommandType = Data.CommandType.Text
            cmd.Parameters.AddWithValue("@specialist_ar_name", ar_name)
            cmd.Parameters.AddWithValue("@specialist_id", txtspecialist_id.Text)
            Using reader As SqlDataReader = cmd.ExecuteReader()
                Return reader.HasRows
            End Using
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            Return True
        End Try
    End Function

    ''' <summary>
    ''' This mirrors check_ar_name for the English name column, including returning True after an
    ''' exception.
    ''' </summary>
    Function check_en_name(ByVal en_name As String) As Boolean
        Try
            Dim Str_Qry As String = "select * from hr_specialist_master where specialist_en_name=@specialist_en_name and specialist_id <>@specialist_id"
            Dim cmd As New SqlCommand(Str_Qry, Connect)
            cmd.CommandType = Data.CommandType.Text
            cmd.Parameters.AddWithValue("@specialist_en_name", en_name)
            cmd.Parameters.AddWithValue("@specialist_id", txtspecialist_id.Text)
            Using reader As SqlDataReader = cmd.ExecuteReader()
                Return reader.HasRows
            End Using
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            Return True
        End Try
    End Function

    Function Valid() As Boolean
        Try
            ' The Arabic name is checked first, so when both names clash only the Arabic message
            ' is shown.
            If check_ar_name(txtspecialist_ar_name.Text) Then
                MsgBox("sorry , arabic name is already exist ,please use another name", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                Return False
            End If
            If check_en_name(txtspecialist_name.Text) Then
                MsgBox("sorry , specialist name is already exist ,please use another name", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                Return False
            End If
            Return True
        Catch ex As Exception
            ' After an exception the function ends without a Return, so it yields the Boolean
            ' default False and the save is abandoned.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function

    Private Sub frmspecialist_master_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Fill_Grid()
        ' Setting the id to 0 puts the form in new-entry mode.
        txtspecialist_id.Text = 0
        txtspecialist_name.Text = ""
        txtspecialist_ar_name.Text = ""

    End Sub

    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        Try
            If DataGridView1.SelectedRows.Count > 0 Then
                ' Loading the id here switches the form to edit mode for that row, and the name
                ' checks then skip it.
                txtspecialist_id.Text = DataGridView1.SelectedRows(0).Cells("specialist_id").Value
                txtspecialist_name.Text = DataGridView1.SelectedRows(0).Cells("specialist_en_name").Value
                txtspecialist_ar_name.Text = DataGridView1.SelectedRows(0).Cells("specialist_ar_name").Value
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs)
    End Sub

    Sub btn_clear_record_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub btn_update_record_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Resetting the id to 0 returns the form to new-entry mode.
        txtspecialist_id.Text = 0
        txtspecialist_name.Text = ""
        txtspecialist_ar_name.Text = ""
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' OrElse short-circuits, so a new entry (id "0") is saved without the Yes/No prompt.
        If txtspecialist_id.Text = "0" OrElse MsgBox("are you sure saving", MsgBoxStyle.YesNo, MessageBoxIcon.None) = DialogResult.Yes Then

2:
            If Not Valid() Then Exit Sub
            Try
                Dim sp1 As String = "update_hr_specialist_master"
                Dim cmd As New SqlCommand(sp1, Connect)
                cmd.CommandType = CommandType.StoredProcedure
                With cmd
                    ' The same procedure is called for both new and loaded entries, and only this
                    ' id value tells them apart.
                    .Parameters.AddWithValue("@specialist_id", txtspecialist_id.Text)
                    .Parameters.AddWithValue("@specialist_en_name", txtspecialist_name.Text)
                    .Parameters.AddWithValue("@specialist_ar_name", txtspecialist_ar_name.Text)
                End With
                cmd.ExecuteNonQuery()
                ' The boxes are cleared before the grid reload, so the next save starts as a new
                ' entry.
                ToolStripButton1_Click(sender, New System.EventArgs)
                Fill_Grid()
                MsgBox("successfully action", MsgBoxStyle.OkOnly, MessageBoxIcon.None)

            Catch ex As Exception
                MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            End Try
        End If
    End Sub

    Private Sub btn_delete_record_Click(sender As Object, e As EventArgs)
    End Sub

End Class
