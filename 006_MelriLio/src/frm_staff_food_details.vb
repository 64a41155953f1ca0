' Fetches staff food detail rows for one employee and date range through a stored procedure, shows
' them in the grid, and on Button1 hands that same DataSet to the staff food report. Callers set
' fromdate and todate and call load_staff_food_details first; clicking earlier gives the report
' the empty DataSet made with the form.
Imports System.Data.SqlClient
Public Class frm_staff_food_details
    Dim dst_staff_food_details As New DataSet
    Public fromdate As Date
    Public todate As Date
    Public Sub load_staff_food_details()
        Try
            ' A new DataSet on each load keeps earlier rows out of the table.
            dst_staff_food_details = New DataSet
            Dim procedure As String
            procedure = "load_rpt_pos_staff_food__details_report"
            Dim cmd As New SqlCommand(procedure, Me.Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@fromdate", Format(fromdate, date_frmt))
            cmd.Parameters.Add("@todate", Format(todate, date_frmt))
            cmd.Parameters.Add("@emp_id", txt_emp_id.Text)
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dst_staff_food_details, procedure)
            DataGridView1.DataSource = dst_staff_food_details
            ' Fill named the table after the procedure, so the same string selects it here.
            DataGridView1.DataMember = procedure
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim frm As New frm_report_viewer(Nothing)
        Dim rpt As New rpt_pos_staff_food_report_details
        rpt.SetDataSource(dst_staff_food_details)
        rpt.SetParameterValue("fromdate", Format(fromdate, date_frmt))
        rpt.SetParameterValue("todate", Format(todate, date_frmt))
        rpt.SetParameterValue("emp_id", txt_emp_id.Text)
        rpt.SetParameterValue("emp_name", txt_employee_name.Text)
        frm.CrystalReportViewer1.ReportSource = rpt
        frm.Show()
    End Sub
End Class
