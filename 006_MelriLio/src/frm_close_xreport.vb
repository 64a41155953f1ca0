' Shows the drawer that is open for the current shift and lets the user close it. On load,
' Load_Drawer_info finds the open drawer and fills the labels, including a count of unpaid job
' orders. The OK button checks a branch rule on pending orders, calls code.Open_drawer, then
' close_drawer, which opens frm_closing_drawer for the branch's active shift. The labels hold the
' state that loading leaves for closing, so Load_Drawer_info must run before close_drawer.
Imports System.Data.SqlClient
Public Class frm_close_xreport
    Private dst_shift_details As DataSet
    Public Sub Load_Drawer_info()
        Try
            Dim dst As New DataSet
            Dim sql_stcm As String = ""
            ' The modes find the drawer differently. POS mode matches the terminal's sys_pos_id
            ' and counts unpaid orders for the whole terminal. User mode matches the logged-in
            ' employee and counts only unpaid orders tied to that drawer's open_drawer_master_id.
            ' In both modes only drawers with a nonzero status are returned.
            Select Case Shift_Mode
                Case ShiftMode.POS_SHift
                    sql_stcm &= "select *,(select emp_name from hr_employee_master where emp_id=pos_open_drawer_master.emp_id) as emp_name,(select count(*) from  pos_job_order_master where " &
                                                              "isnull(paid_status,0) = 0 and pos_job_order_master.sys_pos_id=@sys_pos_id and branch_master_id=@branch_master_id  " &
                                                              ") as pinding_orders from pos_open_drawer_master  where " &
                                                              "sys_pos_id=@sys_pos_id and " &
                                                              "branch_master_id=@branch_master_id and " &
                                            " isnull(pos_open_drawer_master.status,0) <> 0;"
                Case ShiftMode.User_Shift
                    sql_stcm &= "select *,(select emp_name from hr_employee_master where emp_id=pos_open_drawer_master.emp_id) as emp_name ,(select count(*) from  pos_job_order_master where isnull(paid_status,0) = 0" &
                                " and pos_job_order_master.open_drawer_master_id=pos_open_drawer_master.open_drawer_master_id and branch_master_id=@branch_master_id  " &
                                                              ") as pinding_orders from pos_open_drawer_master  where " &
                                                              "emp_id=@emp_id and " &
                                                              "branch_master_id=@branch_master_id and " &
                                            " isnull(pos_open_drawer_master.status,0) <> 0;"


            End Select

            Dim sqlcomm_load_drawer_user As New SqlCommand(sql_stcm, Connect)
            sqlcomm_load_drawer_user.CommandType = CommandType.Text
            ' All three parameters are added whatever the mode, so either query text can run on
            ' the same command.
            sqlcomm_load_drawer_user.Parameters.Add("@branch_master_id", branch_master_id)
            sqlcomm_load_drawer_user.Parameters.Add("@sys_pos_id", pos_id)
            sqlcomm_load_drawer_user.Parameters.Add("@emp_id", login_emp_id)
            Dim adptr_load_drawer_user As New SqlDataAdapter(sqlcomm_load_drawer_user)
            adptr_load_drawer_user.Fill(dst, "load_pos_shift_master")
            If dst.Tables.Count > 0 Then
                If dst.Tables(0).Rows.Count > 0 Then
                    If dst.Tables(0).Rows.Count > 0 Then
                        ' Only the first returned row feeds the labels, even when several drawers
                        ' match.
                        lbl_open_time.Text = IsNull(dst.Tables(0).Rows(0)("open_time"), "")
                        lbl_user_name.Text = IsNull(dst.Tables(0).Rows(0)("emp_name"), "")
                        lbl_drawer_id.Text = IsNull(dst.Tables(0).Rows(0)("open_drawer_master_id"), 0)
                        lbl_pos_id.Text = pos_id
                        lbl_pinding_orders.Text = IsNull(dst.Tables(0).Rows(0)("pinding_orders"), 0)
                    End If
                Else
                    ' With no open drawer, setting Cancel lets a caller that showed this form
                    ' modally see that there is nothing to close.
                    MsgBox("Sorry, you does not have shift to close !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    DialogResult = Windows.Forms.DialogResult.Cancel
                End If
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try

    End Sub
    ''' <summary>
    ''' Looks up the branch's shift with status 1 and passes the drawer details from the labels to
    ''' frm_closing_drawer. It returns whatever that dialog returns, and Cancel when there is no
    ''' such shift or an error occurs.
    ''' </summary>
    Public Function close_drawer() As DialogResult
        Try
            Dim frm As New frm_closing_drawer
            Dim dst As New DataSet
            Dim sql_stcm As String = "select * from pos_shift_master where " &
                                    "branch_master_id=@branch_master_id and status = 1 ;"
            Dim sqlcomm_load_drawer_user As New SqlCommand(sql_stcm, Connect)
            sqlcomm_load_drawer_user.CommandType = CommandType.Text
            sqlcomm_load_drawer_user.Parameters.Add("@branch_master_id", branch_master_id)
            sqlcomm_load_drawer_user.Parameters.Add("@sys_pos_id", pos_id)
            sqlcomm_load_drawer_user.Parameters.Add("@emp_id", login_emp_id)
            Dim adptr_load_drawer_user As New SqlDataAdapter(sqlcomm_load_drawer_user)
            adptr_load_drawer_user.Fill(dst, "load_pos_shift_master")

            If dst.Tables.Count > 0 Then
                If dst.Tables(0).Rows.Count > 0 Then


                    frm.txt_system_date.Text = Format(CDate(dst.Tables(0).Rows(0)("pos_shift_date")), date_frmt)
                    frm.emp_id = login_emp_id
                    frm.pos_shift_id = dst.Tables(0).Rows(0)("pos_shift_id")
                    frm.txt_pos_name.Text = pos_id
                    frm.txt_user_name.Text = lbl_user_name.Text
                    frm.txt_system_date.Text = lbl_open_time.Text
                    ' The drawer id comes from the label filled by Load_Drawer_info, which the
                    ' Load handler runs first.
                    frm.open_drawer_master_id = lbl_drawer_id.Text

                    Return frm.ShowDialog()
                Else
                    MsgBox("Sorry, you does not have shift to close !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    Return Windows.Forms.DialogResult.Cancel
                End If
            End If
        Catch ex As Exception
            Return Windows.Forms.DialogResult.Cancel
        End Try

    End Function

    ''' <summary>
    ''' Closing a modally shown form this way leaves its DialogResult as Cancel.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads the drawer id back from the label's text through implicit conversion, so the call
    ''' throws if that text is not numeric.
    ''' </summary>
    Function open_drawer_master_id() As Integer
        Return lbl_drawer_id.Text
    End Function


    ''' <summary>
    ''' The labels filled here are read later by btn_ok_Click and close_drawer.
    ''' </summary>
    Private Sub frm_close_xreport_Load(sender As Object, e As EventArgs) Handles Me.Load

        Load_Drawer_info()
    End Sub

    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        ' The branch parameter turns the block on. With it on and lbl_pinding_orders showing 3,
        ' the shift close stops here. With 0 pending orders, or with the parameter off, it
        ' continues. Because of AndAlso, the pending count is only converted when the parameter is
        ' true.
        If IsNull(get_parameter(BranchParameters.BlockCloseShiftWithPindingOrders, False)(0)("value"), "0") AndAlso CInt(lbl_pinding_orders.Text) > 0 Then


            MsgBox("Sorry ,can not close your shift because already have pinding orders,please close it first and close your shift again .", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Exit Sub
        End If
        ' Open_drawer is called before the closing dialog is shown, whatever that dialog later
        ' returns.
        code.Open_drawer()

        ' The closing dialog's result becomes this form's result, and any value other than None
        ' closes this form when it is shown modally.
        Me.DialogResult = close_drawer()
    End Sub
End Class
