' Main menu form that shows session details, opens the point-of-sale, back-office and about
' dialogs modally, and lets the user log in again or exit. Load fills labels from shared globals
' and appends connection details to conn.body, with the password written as asterisks. Button3
' replaces the shared login globals and privilege values before FillPages runs. The btn_about_us
' handler re-registers the license and refreshes the remaining-license label.
Imports syslic

Public Class frm_new_main
    ''' <summary>
    ''' Becomes True only when frm_new_main_Load reaches its end, so it stays False in the designer,
    ''' where Load returns early.
    ''' </summary>
    Private Loaded As Boolean

    Private Sub btn_pos_Click(sender As Object, e As EventArgs) Handles btn_pos.Click
        Dim frm As New frm_pos
        ' Reading Handle creates the window, so frmpos holds a valid handle before the dialog is
        ' shown.
        frmpos = frm.Handle
        frm.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here once
        ' the dialog returns.
        frm.Dispose()
    End Sub
    Public Sub Load_system_language()
    End Sub
    Private Sub frm_new_main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lbl_version.Text = "Version." + Application.ProductVersion
        ' The version label is set before this check, so it also shows in the designer. Everything
        ' after this needs runtime globals and files.
        If DesignMode Then
            Return
        End If
        ' If the file is missing, the picture is left empty instead of throwing.
        If System.IO.File.Exists(Application.StartupPath + "\background.png") Then

            PictureBox2.Image = Image.FromFile(Application.StartupPath + "\background.png")
        Else
            PictureBox2.Image = Nothing
        End If
        lbl_server_name.Text = conn.con.servername & "\" & Connect.Database
        lbl_privilage_name.Text = sys_privilage_type_name
        Load_system_language()
        lbllicenseremaining.Text = Remaining_License
        lbl_posid.Text = Pos_ID
        lbl_company_name.Text = company_name
        lbl_branch_name.Text = branch_name
        lbl_emp_name.Text = login_user_name
        GC.Collect()

        conn.body.AppendLine("Company " & lbl_company_name.Text)
        conn.body.AppendLine("Branch " & lbl_branch_name.Text)
        conn.body.AppendLine("PC Name " & My.Computer.Name)
        conn.body.AppendLine("Current Server " & conn.con.servername)
        conn.body.AppendLine("Current Database " & conn.con.databasename)
        conn.body.AppendLine("Current Login " & conn.con.userid)
        conn.body.AppendLine("Current Password " & "********")
        ' Any value other than "english", compared case-insensitively, gets the Arabic captions.
        If Selected_Language.ToLower = "english" Then
            btn_pos.Text = "Point Of Sale"
            btn_backoffice.Text = "Back Office"
        Else
            btn_pos.Text = "نقطة المبيعات"
            btn_backoffice.Text = "الشئون المحاسبية"
        End If
        Loaded = True
    End Sub


    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btn_backoffice.Click
        Dim frm As New frm_backoffice
        frm.ShowDialog()
    End Sub

    Public Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim frm As New frm_privilage_login
        frm.Only_login = True
        frm.txt_pass.Text = ""
        ' Any result other than OK, including closing the dialog, ends the whole program.
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            login_emp_id = frm.selectd_emp_id
            login_user_name = frm.Selected_emp_name
            lbl_emp_name.Text = frm.Selected_emp_name
            lbl_privilage_name.Text = frm.PrivilageName
            sys_privilage_type_id = frm.selected_sys_privilage_type_id
            ' Privilege values are reloaded for the new type before FillPages runs.
            frmsplash.load_sys_privilage_type_value(frm.selected_sys_privilage_type_id)
            FillPages()
        Else
            End
        End If
    End Sub

    Private Sub btn_exit_Click(sender As Object, e As EventArgs) Handles btn_exit.Click
        ' Answering Yes ends the process at once.
        If MsgBox("Are you want to exit MAX", vbYesNo, MessageBoxIcon.None) = Windows.Forms.DialogResult.Yes Then
            End
        End If
    End Sub

    Private Sub btn_desktop_Click(sender As Object, e As EventArgs) Handles btn_desktop.Click

        Display_Desktop()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs)
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        Dim frm As New frm_about_us
        frm.ShowDialog()
    End Sub

    Private Async Sub btn_about_us_ClickAsync(sender As Object, e As EventArgs) Handles btn_about_us.Click
        Dim lic As New syslic.solvilor(conn.selectedConnection, "REST")
        Dim tt As String = frmsplash.Get_POS_License_ref.ToString
        lic.Is_Licened_DeviceAsync(tt)
        Await lic.Register_New()
        ' Remaining days are read only after Register_New has completed, then shown.
        Remaining_License = lic.Remaining_Day()
        lbllicenseremaining.Text = Remaining_License
    End Sub
End Class
