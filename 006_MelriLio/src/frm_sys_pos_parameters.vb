' Shows and edits per-POS parameter values. load_sys_pos_parameter_value fills a grid from a
' stored procedure for a company, a branch and the POS id typed in txt_pos_id. Each finished cell
' edit then writes that row's value straight back with an UPDATE, and
' update_sys_pos_parameter_value does the same write for a DataRow supplied by a caller. The OK
' and Cancel buttons only set DialogResult, so values already saved by cell edits stay saved
' whichever the user picks.
Imports System.Data.SqlClient

Public Class frm_sys_pos_parameters
    ''' <summary>
    ''' Kept for the life of the form as the grid's data source, so the grid stays bound to its
    ''' load_sys_pos_parameter_value table.
    ''' </summary>
    Public dst_sys_pos_parameter As New DataSet


    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Public Sub load_sys_pos_parameter_value(ByVal company_master_id As Integer, ByVal branch_master_id As Integer)
        Try
            Dim proc_name As String
            proc_name = "load_sys_pos_parameter_value"
            Dim com As New SqlCommand(proc_name, Connect)
            com.CommandType = CommandType.StoredProcedure
            com.Parameters.Add("@company_master_id", company_master_id)
            com.Parameters.Add("@branch_master_id", branch_master_id)
            com.Parameters.Add("@sys_pos_id", txt_pos_id.Text)
            Dim adp As New SqlDataAdapter(com)
            ' Fill adds rows to any existing table of this name, so a second call on the same form
            ' adds to the rows already shown unless that table is cleared first.
            adp.Fill(Me.dst_sys_pos_parameter, "load_sys_pos_parameter_value")
            DataGridView1.DataSource = dst_sys_pos_parameter
            DataGridView1.DataMember = "load_sys_pos_parameter_value"
            ' The result set must contain these four key columns; if one is absent, Columns
            ' returns Nothing, this assignment throws, and the Catch shows the error. They stay in
            ' the table, only hidden, because CellEndEdit reads them back.
            DataGridView1.Columns("sys_pos_id").Visible = False
            DataGridView1.Columns("branch_master_id").Visible = False
            DataGridView1.Columns("company_master_id").Visible = False
            DataGridView1.Columns("sys_parameter_id").Visible = False

        Catch x As Exception
            MsgBox(x, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try


    End Sub

    ''' <summary>
    ''' Takes the POS id from txt_pos_id rather than from dr, so the text box must still hold the
    ''' POS whose rows were loaded. Rows are matched by branch, POS and parameter id.
    ''' </summary>
    Public Sub update_sys_pos_parameter_value(ByVal dr As DataRow)
        Dim cn As SqlConnection = Nothing
        Try

            cn = conn.Get_Connection
            Dim sql As String
            sql = "update sys_pos_parameter_value set  value =@value where  branch_master_id=@branch_master_id and sys_pos_id=@sys_pos_id and sys_parameter_id=@sys_parameter_id"
            Dim com As New SqlCommand(sql, cn)
            com.CommandType = CommandType.Text
            com.Parameters.Add("@company_master_id", dr.Item("company_master_id"))
            com.Parameters.Add("@branch_master_id", dr.Item("branch_master_id"))
            com.Parameters.Add("@sys_pos_id", txt_pos_id.Text)
            com.Parameters.Add("@sys_parameter_id", dr.Item("sys_parameter_id"))
            com.Parameters.Add("@value", dr.Item("value"))
            ' Needs cn to be open when Get_Connection returns it; an UPDATE that matches no row
            ' returns without error.
            com.ExecuteNonQuery()

            If Not IsNothing(cn) Then
                If cn.State = ConnectionState.Open Then
                    ' On success the connection is closed after every pool is cleared; on failure
                    ' only the Catch's Dispose releases it.
                    Data.SqlClient.SqlConnection.ClearAllPools()
                    cn.Close()
                End If
                cn.Dispose()
            End If
            com.Dispose()

        Catch x As Exception
            MsgBox(x, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            If Not IsNothing(cn) Then cn.Dispose()
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Saves the edited row as soon as the user leaves the cell, one UPDATE per edit, with its keys
    ''' read from the hidden cells of that same row.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        Dim cn As SqlConnection = Nothing
        Try

            cn = conn.Get_Connection
            Dim sql As String
            sql = "update sys_pos_parameter_value set  value =@value where  branch_master_id=@branch_master_id and sys_pos_id=@sys_pos_id and sys_parameter_id=@sys_parameter_id"
            Dim com As New SqlCommand(sql, cn)
            com.CommandType = CommandType.Text
            com.Parameters.Add("@company_master_id", DataGridView1.Rows(e.RowIndex).Cells("company_master_id").Value)
            com.Parameters.Add("@branch_master_id", DataGridView1.Rows(e.RowIndex).Cells("branch_master_id").Value)
            com.Parameters.Add("@sys_pos_id", DataGridView1.Rows(e.RowIndex).Cells("sys_pos_id").Value)
            com.Parameters.Add("@sys_parameter_id", DataGridView1.Rows(e.RowIndex).Cells("sys_parameter_id").Value)
            ' For example, setting value to 5 on the row whose sys_parameter_id is 3 updates only
            ' the row with that parameter id and the row's own branch and POS ids.
            com.Parameters.Add("@value", DataGridView1.Rows(e.RowIndex).Cells("value").Value)
            com.ExecuteNonQuery()

            If Not IsNothing(cn) Then
                If cn.State = ConnectionState.Open Then
                    Data.SqlClient.SqlConnection.ClearAllPools()
                    cn.Close()
                End If
                cn.Dispose()
            End If
            com.Dispose()

        Catch x As Exception
            ' After a failed save the grid still shows the new value, while the stored value is
            ' unchanged.
            MsgBox(x, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            If Not IsNothing(cn) Then cn.Dispose()
        End Try
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
End Class
