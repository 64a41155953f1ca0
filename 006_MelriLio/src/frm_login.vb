' Password-only login form for the point-of-sale client, plus the registration of a new POS
' terminal. The OK button looks up the typed password in hr_emp_login_data and copies the matched
' employee's id, name, privilege and default language into shared login variables. It logs the
' attempt and returns OK through DialogResult to the caller of ShowDialog. An on-screen digit
' keypad types into the password box through txthnd and SendKeys. Save_Registeration asks for
' device details, takes the next id from get_new_pos_id, inserts the terminal and clones another
' terminal's parameter values onto it.
Imports System.Data.SqlClient

Public Class frm_login
    Dim demo As Boolean
    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        Dim cn As SqlConnection = Nothing
        Try
            ' An empty password returns at once, with no query, no log entry and no message.
            If txt_password.Text.Length <= 0 Then
                Exit Sub
            End If

            cn = Get_Connection()
            ' Rows are matched on the password alone. Correlated subselects add the employee name,
            ' the privilege type name and the default language to every column of the login row.
            Dim cmd As New SqlCommand("select (select default_language_master_id from hr_employee_master where emp_id =hr_emp_login_data.emp_id) as default_language_master_id,*,(select emp_name from hr_employee_master where emp_id =hr_emp_login_data.emp_id) as name,(select sys_privilage_type_name from sys_privilage_type_master where sys_privilage_type_master.sys_privilage_type_id=hr_emp_login_data.sys_privilage_type_id) as sys_privilage_type_name from hr_emp_login_data where hr_emp_login_data.password=@password", cn)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@password", mymodule.get_numeric_value(CStr(IsNull(txt_password.Text, 0))))


            Dim da As New SqlDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds, "check_login_user")

            ' The DataSet is disconnected, so its rows stay readable after the connection is
            ' closed here.
            SqlClient.SqlConnection.ClearAllPools()
            cn.Close()
            cn.Dispose()
            cmd.Dispose()

            ' If several login rows share the password, only the first row is used.
            If ds.Tables(0).Rows.Count > 0 Then

                login_emp_id = ds.Tables(0).Rows(0)!emp_id
                login_user_name = IsNull(ds.Tables(0).Rows(0)!name, "")
                sys_privilage_type_id = ds.Tables(0).Rows(0)!sys_privilage_type_id
                sys_privilage_type_name = IsNull(ds.Tables(0).Rows(0)!sys_privilage_type_name, "")
                default_language_master_id = IsNull(ds.Tables(0).Rows(0)!default_language_master_id, 2)
                frm_new_main.lbl_emp_name.Text = IsNull(ds.Tables(0).Rows(0)!name, "")
                ' A success is logged with the employee id, and a failed attempt is logged with an
                ' empty id.
                insert_log("login", login_emp_id)
                ' Setting DialogResult closes the modal form and hands OK back to the caller's
                ' ShowDialog.
                Me.DialogResult = System.Windows.Forms.DialogResult.OK

            Else
                insert_log("bad login", "")
                MsgBox("Bad Login !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            End If
        Catch ex As Exception
            ' Any exception is shown in a message box, and the form stays open for another try.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        Finally
            ' Dispose is repeated here so the connection is released on the exception path too; a
            ' second Dispose on an already disposed connection does nothing.
            If cn IsNot Nothing Then cn.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Pressing Enter in the password box does the same as clicking OK.
    ''' </summary>
    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_password.KeyDown
        If e.KeyCode = Keys.Enter Then
            btn_ok_Click(sender, New EventArgs)
        End If
    End Sub
    Private Sub STextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            btn_ok_Click(sender, New EventArgs)
        End If
    End Sub
    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub frm_login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Application.ProductVersion comes from the assembly's version attributes.
        lbl_version.Text = "Version." & Application.ProductVersion
    End Sub
    ''' <summary>
    ''' Returns one more than the highest sys_pos_id, or 1 when the table is empty because isnull
    ''' turns a null max into 0. For example, existing ids 1, 2 and 5 give 6. After an exception,
    ''' the function ends without Return and so yields Integer's default of 0.
    ''' </summary>
    Function get_new_pos_id() As Integer
        Try
            Dim cn As SqlConnection = Get_Connection()
            Dim cmd As New SqlCommand("select isnull(max(sys_pos_id),0)+1 as pos_id from sys_pos_master", cn)
            Dim dr As SqlDataReader = cmd.ExecuteReader
            If dr.HasRows Then

                dr.Read()
                Dim pos_id As Integer = dr!pos_id
                dr.Close()
                SqlClient.SqlConnection.ClearAllPools()
                cn.Close()
                cn.Dispose()
                cmd.Dispose()


                Return pos_id
            Else

                Return 1
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Function
    Public Sub Save_Registeration(ByVal Reg As String, ByVal rdate As String)
        Dim cn As SqlConnection = Nothing
        Try

            cn = Get_Connection()


            Dim frm As New frm_new_pos

            ' Cancelling the device dialog runs End, which terminates the whole application.
            If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then

                Dim pos_id As Integer = get_new_pos_id()
                ' A result of 0 means get_new_pos_id failed, so nothing is inserted.
                If pos_id = 0 Then Exit Sub

                ' The registration date is taken from the server clock with getdate().
                Dim sql As String = "Insert sys_pos_master (sys_pos_id,sys_pos_name,Register,rdate,branch_master_id,company_master_id) Values (@sys_pos_id,@sys_pos_name,@Register,(getdate()),@branch_master_id,@company_master_id) "

                Dim cmd As New SqlCommand(sql, cn)

                cmd.CommandType = CommandType.Text

                cmd.Parameters.Add("@Register", Reg)
                cmd.Parameters.Add("@branch_master_id", frm.cmb_branch_master.SelectedValue)
                cmd.Parameters.Add("@company_master_id", frm.cmb_company_master.SelectedValue)
                cmd.Parameters.Add("@sys_pos_id", pos_id)
                cmd.Parameters.Add("@sys_pos_name", frm.txt_device_name.Text)

                cmd.ExecuteNonQuery()


                ' All parameter rows of whichever sys_pos_id top(1) returns are copied under the
                ' new id, branch and company. When no terminal has parameters yet, nothing is
                ' copied.
                sql = "insert into sys_pos_parameter_value (sys_pos_id,branch_master_id ,company_master_id ,sys_parameter_id ,value) " & _
            " select @sys_pos_id,@branch_master_id ,@company_master_id ,sys_parameter_id ,value " & _
            " from sys_pos_parameter_value " & _
            " where sys_pos_id= (select top(1) sys_pos_id from sys_pos_parameter_value)"
                Dim cmd1 As New SqlCommand(sql, cn)

                cmd1.CommandType = CommandType.Text


                cmd1.Parameters.Add("@sys_pos_id", pos_id)
                cmd1.Parameters.Add("@branch_master_id", frm.cmb_branch_master.SelectedValue)
                cmd1.Parameters.Add("@company_master_id", frm.cmb_company_master.SelectedValue)

                cmd1.ExecuteNonQuery()

                SqlClient.SqlConnection.ClearAllPools()
                cn.Close()
                cn.Dispose()
                cmd1.Dispose()

            Else
                End

            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        Finally
            If cn IsNot Nothing Then cn.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Resolves the password box from its handle, focuses it and types the value's text with
    ''' SendKeys, so the characters land at the caret. On Error Resume Next swallows any failure
    ''' silently.
    ''' </summary>
    Public Sub write(ByVal value As Object)
        On Error Resume Next

        Dim ctrl As Control = Control.FromHandle(Me.txthnd)
        ctrl.Focus()
        My.Computer.Keyboard.SendKeys(value.ToString)
    End Sub

    ''' <summary>
    ''' Each keypad button n0 to n9 types its own digit into the password box through write.
    ''' </summary>
    Private Sub b0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles n0.Click
        write(0)
    End Sub

    Private Sub b1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles n1.Click
        write(1)
    End Sub

    Private Sub b2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles n2.Click
        write(2)
    End Sub

    Private Sub b3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles n3.Click
        write(3)
    End Sub

    Private Sub b4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles n4.Click
        write(4)
    End Sub

    Private Sub b5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles n5.Click
        write(5)
    End Sub

    Private Sub b6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles n6.Click
        write(6)
    End Sub

    Private Sub b7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles n7.Click
        write(7)
    End Sub

    Private Sub b8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles n8.Click
        write(8)
    End Sub

    Private Sub b9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles n9.Click
        write(9)
    End Sub

    ''' <summary>
    ''' The clear key empties the password box entirely.
    ''' </summary>
    Private Sub bc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nc.Click
        On Error Resume Next
        Dim ctrl As Control = Control.FromHandle(Me.txthnd)

        ctrl.Text = ""
    End Sub

    ''' <summary>
    ''' Focus is moved first so that the backspace keystroke deletes the character before the caret
    ''' in the password box.
    ''' </summary>
    Private Sub bd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nb.Click
        On Error Resume Next
        Dim ctrl As Control = Control.FromHandle(Me.txthnd)
        ctrl.Focus()
        SendKeys.Send("{BACKSPACE}")
    End Sub
    ''' <summary>
    ''' The keypad handlers use this handle with Control.FromHandle to find the box they type into.
    ''' </summary>
    Function txthnd() As IntPtr
        Return txt_password.Handle
    End Function
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Diagnostics.Process.Start("www.posvendor.example")
    End Sub

    ''' <summary>
    ''' Clicking the picture passes a web address to Process.Start, which opens it with the system's
    ''' default handler.
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        System.Diagnostics.Process.Start("www.posvendor.example")
    End Sub
End Class
