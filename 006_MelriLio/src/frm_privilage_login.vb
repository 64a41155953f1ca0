' Checks a typed PIN against hr_emp_login_data. Unless Only_login is set, it also loads the
' matching employee's privilege values through load_sys_privilage_type_value and tests the one
' numbered Privilage_parameters with get_emp_privilage. The public result fields are filled, a log
' entry is written and DialogResult is set to OK only after every check passes. A PIN with no
' match, or an employee without the privilege, clears the box and leaves the dialog open for
' another try. The Enter key and the keypad's OK button both run the same check.
Imports System.Data.SqlClient
''' <summary>
''' Employee PIN login. With Only_login any known PIN is accepted (change of user); otherwise the
''' employee's privilege type must grant Privilage_parameters (a supervisor approving an action).
''' The employee found is given back in selectd_emp_id, Selected_emp_name,
''' selected_sys_privilage_type_id and PrivilageName.
''' </summary>
Public Class frm_privilage_login
    Public Only_login As Boolean
    Public Privilage_parameters As Integer
    Public selectd_emp_id As Integer
    Public Selected_emp_name As String
    Public selected_sys_privilage_type_id As Integer
    Public PrivilageName As String

    Private Sub MyKeys1_OkButton(frm As Form) Handles MyKeys1.OkButton
        Try
            ' An empty PIN does nothing: no query and no message.
            If txt_pass.Text.Length <= 0 Then Exit Sub
            Dim cn As SqlConnection = Get_Connection()
            Dim cmd As New SqlCommand("select hr_emp_login_data.emp_id, hr_emp_login_data.sys_privilage_type_id, (select emp_name from hr_employee_master where emp_id = hr_emp_login_data.emp_id) as name, (select sys_privilage_type_name from sys_privilage_type_master where sys_privilage_type_master.sys_privilage_type_id = hr_emp_login_data.sys_privilage_type_id) as sys_privilage_type_name from hr_emp_login_data where hr_emp_login_data.password = @password", cn)
            ' The typed PIN goes through mymodule.get_numeric_value and is sent as a bound
            ' parameter rather than joined into the SQL text.
            cmd.Parameters.AddWithValue("@password", mymodule.get_numeric_value(CStr(IsNull(txt_pass.Text, 0))))
            Dim login As New DataTable
            login.Load(cmd.ExecuteReader)
            If login.Rows.Count = 0 Then
                cn.Close()
                txt_pass.Text = ""
                MsgBox("Bad Login !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                Exit Sub
            End If
            ' If several employees share the PIN, the first row returned is the one used.
            Dim r As DataRow = login.Rows(0)
            ' The privilege check is skipped when only a change of user is wanted.
            If Not Only_login Then
                Dim rights As New DataSet
                Dim pcmd As New SqlCommand("load_sys_privilage_type_value", cn)
                pcmd.CommandType = CommandType.StoredProcedure
                pcmd.Parameters.AddWithValue("@sys_privilage_type_id", r("sys_privilage_type_id"))
                Dim da As New SqlDataAdapter(pcmd)
                da.Fill(rights, "load_sys_privilage_type_value")
                ' A null privilege value counts as not granted.
                If Not CBool(IsNull(get_emp_privilage(Privilage_parameters, rights)(0)("sys_privilage_value"), False)) Then
                    cn.Close()
                    txt_pass.Text = ""
                    MsgBox("You have no privilage for this action", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    Exit Sub
                End If
            End If
            cn.Close()
            ' These fields are written only on success, so after Cancel they keep whatever values
            ' they had before.
            selectd_emp_id = r("emp_id")
            Selected_emp_name = IsNull(r("name"), "")
            selected_sys_privilage_type_id = r("sys_privilage_type_id")
            PrivilageName = IsNull(r("sys_privilage_type_name"), "")
            ' The log entry records the privilege number asked for and the employee who approved
            ' it.
            insert_log("privilage login " & Privilage_parameters, selectd_emp_id)
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub MyKeys1_CloseButton(frm As Form) Handles MyKeys1.CloseButton
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub txt_pass_KeyDown(sender As Object, e As KeyEventArgs) Handles txt_pass.KeyDown
        ' Enter runs the same path as the keypad's OK button.
        If e.KeyCode = Keys.Enter Then MyKeys1_OkButton(Me)
    End Sub
End Class
