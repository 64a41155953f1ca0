''' <summary>
''' Upgrade start page. Next picks the installation to upgrade from the saved connection profiles
''' (mycon.con, whose profile the file copy updates at the end) and fills the upgrade page with it,
''' whose fields are read-only; with no profile picked it stays here.
''' </summary>
Public Class frm_upgrade
    Private Sub frm_upgrade_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = True
        If MsgBox("Are you sure ,you want to cancel installing application?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Form1.Close()
        End If
    End Sub

    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        frmwelcome.Show()
        Me.Hide()
    End Sub

    Private Sub btn_next_Click(sender As Object, e As EventArgs) Handles btn_next.Click
        Dim chosen As MyRegistery.SolviLorConnection = frm_conn.Get_Connection(False, "REST")
        If IsNull(chosen.Connection_Name, "") = "" Then Exit Sub
        con = New Connection_details With {
            .Connectionname = chosen.Connection_Name,
            .servername = chosen.Server_Name,
            .databasename = chosen.Database_Name,
            .userid = chosen.User,
            .password = chosen.Password}
        frmupgradeprocess.cmbServer.Text = con.servername
        frmupgradeprocess.ComboBox2.Text = con.databasename
        frmupgradeprocess.txt_user_id.Text = con.userid
        frmupgradeprocess.txt_password.Text = con.password
        frmupgradeprocess.Show()
        Me.Hide()
    End Sub
End Class
