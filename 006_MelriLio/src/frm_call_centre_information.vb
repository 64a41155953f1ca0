''' <summary>
''' Shows the call-centre settings held in the shared pos_call_centre object and lets the user act
''' on them. Loading fills the text boxes from that object, and showing the form hangs up any
''' current call on frm_new_main's Call_centre1, ignoring errors. The buttons open or reuse the call
''' and history windows, blind-transfer the active call to an extension picked in
''' frm_call_centre_devices, or save a picked device for this POS in sys_pos_master. After a save,
''' the user is told to restart, because the form's fields and pos_call_centre are not reloaded.
''' </summary>
Public Class frm_call_centre_information
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Only a non-zero device_id opens a call window; with 0 the click has no effect.
        If pos_call_centre.device_id <> 0 Then
            ' Reuses an open frm_call instead of creating a second one; the first match found is
            ' shown and the handler returns.
            For Each fm As Form In Application.OpenForms
                If TypeOf fm Is frm_call Then
                    fm.Show()
                    fm.BringToFront()
                    Return
                End If
            Next
            Dim frm = New frm_call
            frm.Show()
            frm.BringToFront()
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try

            Dim frm = New frm_call_centre_devices
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If frm.DataGridView1.SelectedRows.Count > 0 Then
                    ' The register_name of the first selected row is the transfer target; with no
                    ' active phoneCall the selection is ignored without a message.
                    If Not IsNothing(frm_new_main.Call_centre1.phoneCall) Then
                        frm_new_main.Call_centre1.phoneCall.BlindTransfer(frm.DataGridView1.SelectedRows(0).Cells("register_name").Value.ToString)

                    End If
                End If
            Else
                ' This message appears when the device dialog closes with any result other than
                ' OK.
                MsgBox("Please,select extension", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try
            Dim frm = New frm_call_centre_devices
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Using t_conn As SqlClient.SqlConnection = conn.Get_Connection

                ' Only the first selected row is read, and its id and the global pos_id are bound
                ' as strings to the update.
                Dim t_id As String = frm.DataGridView1.SelectedRows(0).Cells("call_centre_device_id").Value
                Dim t_sql As String = "update sys_pos_master set call_centre_device_id=@call_centre_device_id where sys_pos_id=@sys_pos_id"
                Using cmd As New SqlClient.SqlCommand(t_sql, t_conn)
                cmd.CommandType = CommandType.Text
                cmd.Parameters.AddWithValue("@call_centre_device_id", t_id)
                cmd.Parameters.AddWithValue("@sys_pos_id", CStr(pos_id))
                Using sdp As New SqlClient.SqlDataAdapter(cmd)
                cmd.ExecuteNonQuery()
                If Not IsNothing(t_conn) Then
                    If t_conn.State = ConnectionState.Open Then
                        SqlClient.SqlConnection.ClearAllPools()
                        t_conn.Close()
                    End If
                    t_conn.Dispose()
                End If
                cmd.Dispose()
                sdp.Dispose()
                End Using
                End Using
                End Using
                ' The row is written, but the loaded pos_call_centre values are not reread, hence
                ' the restart prompt.
                MsgBox("Please,restart application to update new extention", MsgBoxStyle.OkOnly, MessageBoxIcon.None)

            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub frm_call_centre_information_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txt_device_id.Text = pos_call_centre.device_id
        txt_device_name.Text = pos_call_centre.device_name
        txt_domain.Text = pos_call_centre.domain_name
        txt_extention.Text = pos_call_centre.register_name
    End Sub

    Private Sub frm_call_centre_information_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Errors are skipped, so a missing Call_centre1 or phoneCall does not stop the form from
        ' showing.
        On Error Resume Next
        frm_new_main.Call_centre1.phoneCall.HangUp()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' Same reuse pattern as the call window: an open frm_call_centre_history is brought
        ' forward rather than duplicated.
        For Each fm As Form In Application.OpenForms
            If TypeOf fm Is frm_call_centre_history Then
                fm.Show()
                fm.BringToFront()
                Return
            End If
        Next

        Dim frm = New frm_call_centre_history
        frm.Show()
        frm.BringToFront()
    End Sub
End Class
