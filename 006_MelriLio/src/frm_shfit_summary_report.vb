''' <summary>Summary of the current shift: the amounts collected per payment type.</summary>
Public Class frm_shfit_summary_report
    Inherits myform
    Private Sub frm_shfit_summary_report_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Groups the current shift's payments in this branch by payment type name, giving the
            ' count of payment rows and the sum of net_amt. The payment screen stores net_amt
            ' capped at the bill's open amount and in the payment type's own currency, so change
            ' handed back is left out. Types with no payment in the shift are absent because of
            ' the inner join and the filter.
            Dim cmd As New SqlClient.SqlCommand("select sys_branch_payment_type_master.branch_payment_type_en_name, sys_branch_payment_type_master.branch_payment_type_ar_name, count(*) as payments, sum(pos_job_order_payment.net_amt) as net_amt from pos_job_order_payment inner join sys_branch_payment_type_master on pos_job_order_payment.branch_payment_type_id = sys_branch_payment_type_master.branch_payment_type_id where pos_job_order_payment.pos_shift_id = @pos_shift_id and pos_job_order_payment.branch_master_id = @branch_master_id group by sys_branch_payment_type_master.branch_payment_type_en_name, sys_branch_payment_type_master.branch_payment_type_ar_name", Connect)
            cmd.Parameters.AddWithValue("@pos_shift_id", pos_shift_id)
            cmd.Parameters.AddWithValue("@branch_master_id", branch_master_id)
            Dim dt As New DataTable("shift_summary")
            dt.Load(cmd.ExecuteReader)
            DataGridView1.DataSource = dt
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
