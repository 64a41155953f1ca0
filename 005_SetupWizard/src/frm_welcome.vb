''' <summary>
''' First page: a server install (new database), a client install (an existing database on another
''' machine) or an upgrade of an installed system, and which prerequisites to install first.
''' </summary>
Public Class frm_welcome
    ''' <summary>
    ''' Closing is always cancelled; only a Yes answer ends the wizard, through Form1.Close.
    ''' </summary>
    Private Sub frm_welcome_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = True
        If MsgBox("Are you sure ,you want to cancel installing application?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Form1.Close()
        End If
    End Sub

    Private Sub btn_next_Click(sender As Object, e As EventArgs) Handles btn_next.Click
        If rd_upgrade.Checked Then
            frmupgrade.Show()
        Else
            frmagreement.Show()
        End If
        Me.Hide()
    End Sub
End Class
