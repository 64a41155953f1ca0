''' <summary>The calls logged in sys_call_history_master (update_sys_call_history_master).</summary>
Public Class frm_call_centre_history
    Inherits myform
    ''' <summary>
    ''' Loads every logged call once when the form opens, with no filter or ordering. Any error is
    ''' shown in a message box and leaves the grid unbound.
    ''' </summary>
    Private Sub frm_call_centre_history_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim cmd As New SqlClient.SqlCommand("select phone_no, customer_id, call_status, extension, emp_id from sys_call_history_master", Connect)
            Dim dt As New DataTable("sys_call_history_master")
            dt.Load(cmd.ExecuteReader)
            DataGridView1.DataSource = dt
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
