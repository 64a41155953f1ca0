' Maintains the sys_cost_center_master table through a grid and an edit panel. On load, loadall
' fills the grid and Clear resets the panel. Double-clicking a row copies its id, names and active
' flag into the panel and into cost_center_master_id. The save button runs one SQL batch that
' inserts when that id matches no row and updates otherwise. The delete button removes the row
' with that id only when the id is nonzero. Both save and delete reload the grid afterward, so
' cost_center_master_id is the shared state that decides which row each action touches.
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports System.Drawing.Text
Public Class frm_inv_cost_center
    Inherits myform
    ''' <summary>
    ''' Id of the row being edited; 0 means no row is selected, so save inserts and delete does
    ''' nothing.
    ''' </summary>
    Public Property cost_center_master_id As Integer
    Public Property dstall As New DataSet
    Function loadall()

        Try
            ' A fresh DataSet on each call keeps a reload from adding rows to the earlier table,
            ' and the grid is rebound to it below.
            dstall = New DataSet
            ' The selected column names become the grid column names that the double-click handler
            ' reads by name, so renaming one here breaks that handler.
            Dim sqlStr = "select cost_center_master_id, cost_center_master_en_name, cost_center_master_ar_name, active from sys_cost_center_master   "
            Dim cmd As SqlCommand = New SqlCommand(sqlStr, Connect)
            cmd.CommandType = CommandType.Text
            Dim da As SqlDataAdapter = New SqlDataAdapter(cmd)

            da.Fill(dstall, "sys_cost_center_master")
            DataGridView1.DataSource = dstall
            DataGridView1.DataMember = "sys_cost_center_master"

        Catch ex As Exception
            MsgBox(ex)

        End Try
    End Function

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        Call Display_Desktop()
    End Sub

    Private Sub btn_close_Click(sender As Object, e As EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        Call Keyboard_Show()
    End Sub
    Sub Clear()
        txt_ar_name.Text = ""
        txt_en_name.Text = ""


        cost_center_master_id = 0
        chk_active.Checked = True
    End Sub
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Call Clear()
    End Sub

    Private Sub frm_inv_cost_center_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call loadall()
        Call Clear()
    End Sub

    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        Call Clear()
        ' Clear has already run, so with no current row or a null id the panel stays blank and the
        ' id stays 0.
        If DataGridView1.CurrentRow Is Nothing OrElse IsDBNull(DataGridView1.CurrentRow.Cells("cost_center_master_id").Value) Then Exit Sub
        cost_center_master_id = DataGridView1.CurrentRow.Cells("cost_center_master_id").Value
        txt_en_name.Text = IsNull(DataGridView1.CurrentRow.Cells("cost_center_master_en_name").Value, "")
        txt_ar_name.Text = IsNull(DataGridView1.CurrentRow.Cells("cost_center_master_ar_name").Value, "")
        ' A null active value falls back to 1, which leaves the box checked.
        chk_active.Checked = IsNull(DataGridView1.CurrentRow.Cells("active").Value, 1)
    End Sub

    Sub update_cost_center()
        Try
            Dim sqlStr As String = "declare @counter int ;"
            ' Example: after Clear the id is 0, so the count is 0 unless a row has id 0, and the
            ' insert runs without an id column; after row 7 is picked the count is 1 and the
            ' update rewrites row 7.
            sqlStr += " set @counter = (select count(*)  from sys_cost_center_master where cost_center_master_id =@cost_center_master_id);"
            sqlStr += " if @counter = 0 begin  "
            sqlStr += " insert into sys_cost_center_master ( cost_center_master_en_name, cost_center_master_ar_name,active) values (@cost_center_master_en_name, @cost_center_master_ar_name,@active);"
            sqlStr += "end  ;"
            sqlStr += " if @counter > 0 begin  "
            sqlStr += " update sys_cost_center_master set cost_center_master_en_name=@cost_center_master_en_name, cost_center_master_ar_name=@cost_center_master_ar_name,active=@active  where cost_center_master_id=@cost_center_master_id ;"
            sqlStr += "end  ;"
            Dim cmd As New SqlCommand(sqlStr, Connect)
            With cmd
                .CommandType = CommandType.Text
                .Parameters.AddWithValue("@cost_center_master_id", cost_center_master_id)
                .Parameters.AddWithValue("@cost_center_master_en_name", txt_en_name.Text)
                .Parameters.AddWithValue("@cost_center_master_ar_name", txt_ar_name.Text)
                .Parameters.AddWithValue("@active", chk_active.Checked)
                .ExecuteNonQuery()
            End With
            MsgBox("Successfully updated record")
            ' The reload shows the new or changed row; the panel keeps its values and id, so
            ' saving again right after an insert still sends id 0 and inserts again.
            Call loadall()
        Catch ex As Exception

            MsgBox(ex)

        End Try
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Call update_cost_center()
    End Sub

    Sub delete_cost_center_master_id()
        Try
            Dim sqlstr As String = "delete from sys_cost_center_master where cost_center_master_id=@cost_center_master_id"
            Dim Cmd As New SqlCommand(sqlstr, Connect)
            With Cmd
                .CommandType = CommandType.Text
                .Parameters.AddWithValue("@cost_center_master_id", cost_center_master_id)

                .ExecuteNonQuery()
            End With
            ' The grid is reloaded before the message, but the id is not reset, so it still holds
            ' the deleted row's id.
            Call loadall()
            MsgBox("successfully deleted")
        Catch ex As SqlException
            Select Case ex.ErrorCode
                ' Every SqlException carries this ErrorCode, so its message is shown here.
                ' All other SqlExceptions are shown.
                Case -2146232060
                    MsgBox(ex)
                Case Else
                    MsgBox(ex)
            End Select

        End Try
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Try
            ' Only a row picked by double-click gives a nonzero id, so delete is skipped after
            ' Clear or on a fresh form.
            If cost_center_master_id <> 0 Then
                Call delete_cost_center_master_id()

            End If
        Catch ex As SqlException

            MsgBox(ex)
        End Try
    End Sub
End Class
