' Runs Employees_Sql on load with the session's branch and company ids. Each returned employee
' goes into ListView1, with the name as text and emp_id in Tag, and the caller reads the selected
' item after OK. Employees_Sql is overridable, so a derived form can list a different set of
' employees as long as its query returns emp_id and emp_name columns.
Imports System.Data.SqlClient
''' <summary>
''' Picks a driver: the active employees whose position is a driver position of this branch
''' (sys_parameter 31). The chosen item's Tag is emp_id, its Text the name.
''' </summary>
Public Class frm_select_driver
    Inherits myform
    Protected Overridable ReadOnly Property Employees_Sql As String
        Get
            Return "select emp_id, emp_name from hr_employee_master where active = 1 and hr_emp_position_master_id in (select value from sys_parameter_value where sys_parameter_id = 31 and branch_master_id = @branch_master_id and company_master_id = @company_master_id)"
        End Get
    End Property

    Private Sub frm_select_driver_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim cmd As New SqlCommand(Employees_Sql, Connect)
            cmd.Parameters.AddWithValue("@branch_master_id", branch_master_id)
            cmd.Parameters.AddWithValue("@company_master_id", company_master_id)
            Dim dt As New DataTable
            dt.Load(cmd.ExecuteReader)
            ' The list is cleared before filling, so loading again does not duplicate the drivers.
            ' A null name shows as an empty item.
            ListView1.Items.Clear()
            For Each r As DataRow In dt.Rows
                Dim it As ListViewItem = ListView1.Items.Add(IsNull(r("emp_name"), "").ToString)
                it.Tag = r("emp_id")
            Next
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' OK needs a selected item. With none, both the button and a double-click do nothing and the
    ''' dialog stays open.
    ''' </summary>
    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click, ListView1.DoubleClick
        If ListView1.SelectedItems.Count > 0 Then Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
