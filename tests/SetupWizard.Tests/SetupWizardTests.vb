' The setup wizard's jobs, driven through its pages as a user would (under Xvfb): creating the
' database from grapesdata.xml, Back after creating, upgrading it, the client's saved connection
' profile, and copying the program files. Each test has its own SQL Server stand-in, database,
' folder and registry root for the profiles, and removes them afterwards. A message box that a job
' shows is answered and fails the test.
Imports System.Data.SqlClient
Imports Microsoft.Win32

Public Class SetupWizardTests
    Implements IDisposable

    ''' <summary>
    ''' Db is "swt_" plus 8 hex digits, unique per test; it names the database, the install folder
    ''' under the temp path and the profile root. Messages collects the text of each message box
    ''' that Boxes closes. Made holds the registry keys this test created.
    ''' </summary>
    Private ReadOnly Sql As New SqlStandIn
    Private ReadOnly Db As String = "swt_" & Guid.NewGuid().ToString("N").Substring(0, 8)
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Db)
    Private ReadOnly Messages As New List(Of String)
    Private ReadOnly Made As New List(Of String)
    ''' <summary>
    ''' The timer is enabled from construction and ticks every 100 ms, also inside modal loops. Any
    ''' message box is therefore recorded and closed rather than left waiting.
    ''' </summary>
    Private ReadOnly Boxes As New Timer With {.Interval = 100, .Enabled = True}

    Public Sub New()
        ' A MainName unique to this test keeps the wizard's profiles under a root of their own,
        ' which Dispose deletes.
        code.frm_conn.MainName = "SetupWizardTests-" & Db
        ' Keys every Windows has and Mono's registry lacks: made for the test where missing.
        HostKey("Hardware\Description\System\CentralProcessor\0").SetValue("Identifier", "Intel64 Family 6")
        HostKey("Software\Microsoft\Windows\CurrentVersion\Uninstall")
        HostKey("Software\Microsoft\Windows\CurrentVersion\Uninstall\Grapes")
        AddHandler Boxes.Tick, Sub()
                                ' Mono's message box is matched by type name. ToList copies the
                                ' list first, because Close changes OpenForms during the loop.
                                For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name = "MessageBoxForm" AndAlso x.Visible).ToList()
                                    Messages.Add(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
                                    f.Close()
                                Next
                            End Sub
    End Sub

    Private Function HostKey(path As String) As RegistryKey
        Dim parts = path.Split("\"c)
        ' Prefixes are checked from the shortest, for example "Software", then
        ' "Software\Microsoft". The first missing one is the top of what CreateSubKey will make,
        ' so deleting its tree undoes the call. When every prefix exists, nothing is recorded, so
        ' keys already on the machine are never deleted.
        For i = 1 To parts.Length
            Dim part = String.Join("\", parts.Take(i))
            If Registry.LocalMachine.OpenSubKey(part) Is Nothing Then
                ' Inserting at the front keeps the recorded keys newest first.
                Made.Insert(0, part)
                Exit For
            End If
        Next
        Return Registry.LocalMachine.CreateSubKey(path)
    End Function

    Private Function Query(database As String, text As String, Optional p As String = Nothing) As Object
        Using cn As New SqlConnection(Sql.ConnectionString(database))
            cn.Open()
            Dim cmd As New SqlCommand(text, cn)
            If p IsNot Nothing Then cmd.Parameters.AddWithValue("@p", p)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Private Function Profile(database As String) As SelreFen.MyRegistery.SolviLorConnection
        ' Db is unique to this test, so its database name identifies the profile the wizard saved.
        Return code.frm_conn.Get_All_Connections(Nothing).FirstOrDefault(Function(c) c.Database_Name = database)
    End Function

    ''' <summary>The server page with this test's server, database and login.</summary>
    Private Sub ServerPage(client As Boolean)
        code.frmwelcome.rd_client.Checked = client
        code.frmwelcome.rd_server.Checked = Not client
        code.frmserver.Show()
        Application.DoEvents()
        code.frmserver.cmbServer.Text = Sql.Server
        code.frmserver.ComboBox2.Text = Db
        code.frmserver.txt_user_id.Text = "sa"
        code.frmserver.txt_password.Text = "pw"
    End Sub

    ''' <summary>A server install up to the end of the apply wizard, where the button named is pressed.</summary>
    Private Sub Install(button As String)
        code.frmcompany.txt_company_name.Text = "Acme Foods"
        code.frmcompany.txt_id.Text = "boss"
        code.frmcompany.txt_password.Text = "4321"
        ServerPage(False)
        ' The apply page's btn_next being enabled is what the handler waits for before pressing
        ' the named button. It is armed first because the server page's Next does not return while
        ' the apply page is open.
        WhenOpen(Function(f) TypeOf f Is frm_apply_wizard AndAlso DirectCast(f, frm_apply_wizard).btn_next.Enabled,
                 Sub(f) Find(Of Button)(f, button).PerformClick())
        code.frmserver.btn_next.PerformClick()
    End Sub

    <Fact>
    Public Sub Server_install_creates_the_database_from_the_scripts_seeds_company_and_admin_and_saves_the_profile()
        Install("btn_next")

        Assert.Empty(Messages)
        Assert.Equal("Acme Foods", Query(Db, "SELECT company_master_en_name FROM sys_company_master WHERE company_master_id = 1"))
        Assert.Equal("4321", Query(Db, "SELECT password FROM hr_emp_login_data WHERE emp_id = 1 AND login_id = @p", "boss"))
        ' The server install leaves sys_pos_master empty, with no terminal row.
        Assert.Equal(0, Query(Db, "SELECT COUNT(*) FROM sys_pos_master"))
        Dim c = Profile(Db)
        Assert.Equal({Sql.Server, "sa", "pw", "REST"}, {c.Server_Name, c.User, c.Password, c.License_Type})
        Assert.True(code.frmcreatefiles.Visible)
    End Sub

    <Fact>
    Public Sub Back_after_creating_drops_the_new_database()
        ' btn_cancel on the apply page is the Back step whose effect is checked here.
        Install("btn_cancel")

        Assert.Empty(Messages)
        Assert.Equal(0, Query("master", "SELECT COUNT(*) FROM sys.databases WHERE name = @p", Db))
        Assert.True(code.frmserver.Visible)
    End Sub

    <Fact>
    Public Sub A_failed_create_leaves_an_existing_database_of_that_name()
        ' The database exists beforehand, so the wizard's create must fail on it.
        Query("master", "CREATE DATABASE [" & Db & "]")
        ServerPage(False)
        code.frmserver.Get_Connection_String()

        ' The apply page is built and shown directly, after the connection string is set up by
        ' hand, rather than through the server page's Next.
        Dim page As New frm_apply_wizard
        page.Show()
        Application.DoEvents()

        ' Exactly one "Error creating database" message, and the database that was already there
        ' still exists.
        Assert.Single(Messages, Function(m) m.StartsWith("Error creating database"))
        Assert.Equal(1, Query("master", "SELECT COUNT(*) FROM sys.databases WHERE name = @p", Db))
    End Sub

    <Fact>
    Public Sub Upgrade_of_the_saved_installation_reapplies_the_scripts()
        Install("btn_next")
        ' Dropping the table means the upgrade must recreate it. Its empty count then shows it was
        ' recreated, and the company row shows the existing data was kept.
        Query(Db, "DROP TABLE sys_pos_master")
        code.frmcreatefiles.Application_Version = Nothing ' as in a wizard started for the upgrade alone

        WhenOpen(Function(f) TypeOf f Is frm_upgrade_wizard AndAlso DirectCast(f, frm_upgrade_wizard).btn_next.Enabled,
                 Sub(f) DirectCast(f, frm_upgrade_wizard).btn_next.PerformClick())
        code.frmupgrade.Show()
        code.frmupgrade.btn_next.PerformClick()
        ' The upgrade page comes up with the saved installation's database.
        Assert.Equal(Db, code.frmupgradeprocess.ComboBox2.Text)
        code.frmupgradeprocess.btn_next.PerformClick()

        Assert.Empty(Messages)
        Assert.Equal(0, Query(Db, "SELECT COUNT(*) FROM sys_pos_master"))
        Assert.Equal(1, Query(Db, "SELECT COUNT(*) FROM sys_company_master"))
        Assert.True(code.frmcreatefiles.Is_Upgrade)
        ' The finish page writes the newest version of the scripts to the uninstall entry and the profile.
        Dim scripts As New DataSet
        scripts.ReadXml(GetType(frm_apply_wizard).Assembly.GetManifestResourceStream("Setup_Wizard.grapesdata.xml"))
        ' The newest version is the first column of the row with the highest version_id in the
        ' script file's second table.
        Dim newest As String = scripts.Tables(1).Select("", "version_id desc")(0)(0)
        Dim page = code.frmcreatefiles
        page.TextBox1.Text = Folder
        page.CheckBox1.Checked = False
        page.btn_next.PerformClick()
        Assert.Empty(Messages)
        Assert.Equal(newest, Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Uninstall\Grapes").GetValue("DisplayVersion"))
        Assert.Equal(newest, Profile(Db).Version)
    End Sub

    <Fact>
    Public Sub Client_install_saves_a_profile_for_the_existing_database()
        Query("master", "CREATE DATABASE [" & Db & "]")
        ServerPage(True)
        code.frmserver.btn_next.PerformClick()

        Assert.Empty(Messages)
        Dim c = Profile(Db)
        Assert.Equal({Sql.Server, "sa", "pw", "REST", code.frmcreatefiles.TextBox1.Text}, {c.Server_Name, c.User, c.Password, c.License_Type, c.App_Path})
        Assert.True(code.frmcreatefiles.Visible)
    End Sub

    <Fact>
    Public Sub Finish_copies_the_program_files_writes_the_uninstall_entry_and_shows_the_finish_page()
        ' Only the finish page is driven here, with no install before it.
        Dim page = code.frmcreatefiles
        page.Show()
        page.TextBox1.Text = Folder
        page.CheckBox1.Checked = False
        page.btn_next.PerformClick()

        Assert.Empty(Messages)
        ' The copied MelriLio.exe must match the embedded resource byte for byte.
        Assert.Equal(Setup_Wizard.My.Resources.MelriLio, File.ReadAllBytes(Path.Combine(Folder, "MelriLio.exe")))
        For Each f In {"Max Backup Service.exe", "MaxSolution Backup Devices.exe", "SelreFen.dll", "syslic.dll", "grapesicon.ico"}
            Assert.True(File.Exists(Path.Combine(Folder, f)), f)
        Next
        Assert.Equal(Folder, Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Uninstall\Grapes").GetValue("InstallLocation"))
        Assert.Contains(Application.OpenForms.Cast(Of Form)(), Function(f) TypeOf f Is frm_finish AndAlso f.Visible)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Boxes stops before the forms are hidden, so its handler does not act during teardown.
        Boxes.Stop()
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            f.Hide()
        Next
        For Each k In Made
            Registry.LocalMachine.DeleteSubKeyTree(k, False)
        Next
        ' The profile root is removed at the SOFTWARE\WOW6432Node path under this test's MainName.
        Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\WOW6432Node\" & code.frm_conn.MainName, False)
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
        Sql.Dispose()
    End Sub
End Class
