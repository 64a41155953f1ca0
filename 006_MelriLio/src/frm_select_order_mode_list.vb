' Loads the branch's order modes, ordered by their sort column, into CheckedListBox1. Names are
' shown in Arabic or English depending on Selected_Language, and job_order_mode_id is the value.
' The form sets no DialogResult and reads no checks itself.
Imports System.Data.SqlClient

''' <summary>Lists the order modes (pos_job_order_mode_list) to check; the waiter settings read the checked rows' job_order_mode_id.</summary>
Public Class frm_select_order_mode_list
    Private Sub frm_select_order_mode_list_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim cmd As New SqlCommand("select job_order_mode_id, job_order_mode_en_name, job_order_mode_ar_name from pos_job_order_mode_list where branch_master_id=@branch_master_id order by sort", conn.Get_Connection)
            cmd.Parameters.AddWithValue("@branch_master_id", branch_master_id)
            Dim dt As New DataTable
            dt.Load(cmd.ExecuteReader)
            ' Binding to the DefaultView makes each item a DataRowView of the loaded table.
            CheckedListBox1.DataSource = dt.DefaultView
            ' Any Selected_Language other than "arabic" shows the English names.
            CheckedListBox1.DisplayMember = If(Selected_Language = "arabic", "job_order_mode_ar_name", "job_order_mode_en_name")
            CheckedListBox1.ValueMember = "job_order_mode_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
