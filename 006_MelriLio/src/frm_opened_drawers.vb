' Lists the open cash drawers of one branch, each with a count of its payments, and only lets the
' user confirm when no listed drawer has payments. The Load event fills dst_drawers and binds it
' to the grid. Button1 checks those same rows through Pinding_payment before ending the dialog
' with OK.
Imports System.Data.SqlClient
Public Class frm_opened_drawers
    ''' <summary>
    ''' Holds the single table "pos_open_drawer_master", which both the grid and Pinding_payment
    ''' read.
    ''' </summary>
    Dim dst_drawers As New DataSet
    Public pos_shift_id As Integer
    ''' <summary>
    ''' Set by the caller before the form loads, because the query uses it to limit the drawers to
    ''' one branch.
    ''' </summary>
    Public branch_master_id

    Sub load_opened_drawers()
        Try
            Dim conn As SqlConnection = Get_Connection()
            Dim SQL As String

            ' Picks the drawers with status 1 in the branch. Orders counts the payment rows that
            ' carry the same drawer and branch, so a drawer with three payments shows 3.
            SQL = "SELECT    pos_open_drawer_master.open_drawer_master_id, dbo.hr_employee_master.emp_name, dbo.pos_open_drawer_master.open_time,(select COUNT(job_order_id) from pos_job_order_payment where  pos_job_order_payment.branch_master_id =pos_open_drawer_master.branch_master_id and  pos_job_order_payment.open_drawer_master_id =pos_open_drawer_master.open_drawer_master_id ) as Orders FROM   dbo.pos_open_drawer_master INNER JOIN  dbo.hr_employee_master ON dbo.pos_open_drawer_master.emp_id = dbo.hr_employee_master.emp_id   where pos_open_drawer_master.status = 1  and branch_master_id=@branch_master_id"

            Dim cmd As New SqlCommand(SQL, conn)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@pos_shift_id", pos_shift_id)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dst_drawers, "pos_open_drawer_master")
            If Not IsNothing(conn) Then
                If conn.State = ConnectionState.Open Then
                    SqlClient.SqlConnection.ClearAllPools()
                    conn.Close()
                End If
                conn.Dispose()
            End If
            cmd.Dispose()

            DataGridView1.DataSource = dst_drawers
            DataGridView1.DataMember = "pos_open_drawer_master"
            ' With no open drawers there is nothing to block, so the dialog reports OK right away.
            If dst_drawers.Tables(0).Rows.Count = 0 Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            ' Any failure while loading ends the dialog as Cancel.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Try
    End Sub
    Private Sub frm_opened_drawers_Load(sender As Object, e As EventArgs) Handles Me.Load
        load_opened_drawers()
    End Sub
    Function Pinding_payment() As Boolean
        For Each row As DataRow In dst_drawers.Tables(0).Rows
            ' One drawer with Orders above zero is enough to block the close, and an empty table
            ' returns False.
            If row("Orders") > 0 Then
                Return True
            End If
        Next
        Return False
    End Function
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Pinding_payment() = False Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            ' The form stays open so the user can close the listed drawers first.
            MsgBox("You can not close the day cause you have some drawers stil open,please close opened drawer.", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
