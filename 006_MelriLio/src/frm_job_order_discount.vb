' Keeps the discount amount and percentage boxes in step with the order amount and checks the
' discount on OK. Each TextChanged handler writes the other box with the updating flag raised, so
' that write does not trigger a reverse update. OK accepts a percentage between 0 and 100 that
' does not exceed Max_Discount. Max_Discount reads txt_max_disc when emp_id is 0, and otherwise
' loads the privilege values of sys_privilage_id and takes their Max_Discount entry.
Imports System.Data.SqlClient
''' <summary>
''' Order discount: an amount or a percentage of txt_amount (each updates the other), within the
''' maximum discount % of the employee's privilege type (txt_max_disc), or, when a supervisor
''' approved (emp_id, sys_privilage_id = the supervisor's privilege type), within the supervisor's.
''' </summary>
Public Class frm_job_order_discount
    Public sys_privilage_type_id As Integer
    Public emp_id As Integer
    Public sys_privilage_id As Integer
    ''' <summary>
    ''' Set while one box is being rewritten from the other, so the other handler returns at once.
    ''' </summary>
    Private updating As Boolean

    Private Sub txt_amt_disc_TextChanged(sender As Object, e As EventArgs) Handles txt_amt_disc.TextChanged
        If updating OrElse Not IsNumeric(txt_amt_disc.Text) OrElse Val(txt_amount.Text) = 0 Then Exit Sub
        updating = True
        ' Skipped when the amount is 0, to avoid dividing by zero. For example, 15 off 60 gives
        ' 25.00, and 3 off 60 gives "05.00" because of the "00.00" format.
        txt_perc_disc.Text = Format(CDec(txt_amt_disc.Text) / CDec(txt_amount.Text) * 100, "00.00")
        updating = False
    End Sub

    Private Sub txt_perc_disc_TextChanged(sender As Object, e As EventArgs) Handles txt_perc_disc.TextChanged
        If updating OrElse Not IsNumeric(txt_perc_disc.Text) OrElse Not IsNumeric(txt_amount.Text) Then Exit Sub
        updating = True
        ' For example, 10 % of 60 gives 6, passed through Currency for display.
        txt_amt_disc.Text = Currency(CDec(txt_amount.Text) * CDec(txt_perc_disc.Text) / 100)
        updating = False
    End Sub

    ''' <summary>The maximum discount % allowed: the supervisor's when one approved, else txt_max_disc.</summary>
    Function Max_Discount() As Decimal
        ' An emp_id of 0 means no supervisor approved, so the form's own maximum applies; Val
        ' turns non-numeric text into 0.
        If emp_id = 0 Then Return CDec(IsNull(Val(txt_max_disc.Text), 0))
        Dim rights As New DataSet
        Dim cn As SqlConnection = Get_Connection()
        Dim cmd As New SqlCommand("load_sys_privilage_type_value", cn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@sys_privilage_type_id", sys_privilage_id)
        Dim da As New SqlDataAdapter(cmd)
        da.Fill(rights, "load_sys_privilage_type_value")
        cn.Close()
        ' Takes the first matching row from the supervisor's privilege values, treating a null
        ' value as 0.
        Return CDec(Val(IsNull(get_emp_privilage(Privilage_parameters.Max_Discount, rights)(0)("sys_privilage_value"), 0)))
    End Function

    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        Try
            ' OrElse stops at the IsNumeric test, so the CDec calls never see non-numeric text.
            If Not IsNumeric(txt_perc_disc.Text) OrElse CDec(txt_perc_disc.Text) < 0 OrElse CDec(txt_perc_disc.Text) > 100 Then
                MsgBox("Please,enter a discount between 0 and 100 %", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                Exit Sub
            End If
            If CDec(txt_perc_disc.Text) > Max_Discount() Then
                MsgBox("The discount is more than the permitted " & Max_Discount() & " %", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                Exit Sub
            End If
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
