' The backup suite's jobs against the SQL Server stand-in, under Xvfb: 001's backup run and its file
' rotation, 008's job dialog as the service reads the jobs back, and 008's Backup Now / Restore Now.
' Each test has its own database, folder and job key and removes them afterwards.
Imports System.Data.SqlClient
Imports Microsoft.Win32

''' <summary>
''' Each test gets a new instance of this class (xUnit creates one per test), so every test works on
''' its own database, folder and job key, and Dispose removes them whether the test passed or
''' failed.
''' </summary>
Public Class BackupJobsTests
    Implements IDisposable

    ''' <summary>
    ''' The server every connection string names; its DataDir is where a server-side backup lands.
    ''' It is disposed before the folder is deleted.
    ''' </summary>
    Private ReadOnly Sql As New SqlStandIn
    ''' <summary>
    ''' Eight hex characters from a new GUID keep runs apart, e.g. /tmp/mbt-1a2b3c4d; Dispose
    ''' deletes it with every file in it.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "mbt-" & Guid.NewGuid().ToString("N").Substring(0, 8))
    ''' <summary>
    ''' The same name serves as the database, the job's device name and the registry subkey that
    ''' Dispose deletes.
    ''' </summary>
    Private ReadOnly Db As String = "mbt_" & Guid.NewGuid().ToString("N").Substring(0, 8)
    ''' <summary>
    ''' Every form that OpenManager shows is kept here so that Dispose can dispose it.
    ''' </summary>
    Private ReadOnly Opened As New List(Of Form)
    ''' <summary>
    ''' This is set only when OpenManager had to start the service, and Dispose stops it only in
    ''' that case.
    ''' </summary>
    Private Service As Process

    ''' <summary>
    ''' The one row (1, 'tea') is what the restore test reads back from the restored copy.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(Folder)
        ' The database does not exist yet, so the command runs in master; the bracketed name
        ' allows any characters the GUID gives.
        Exec("master", "CREATE DATABASE [" & Db & "]")
        Exec(Db, "CREATE TABLE items (id int, name nvarchar(50)); INSERT INTO items (id, name) VALUES (1, 'tea')")
    End Sub

    ''' <summary>
    ''' A new connection is opened as sa for each call. The result is ExecuteScalar's first column
    ''' of the first row, or Nothing when there are no rows, so the same helper serves DDL and the
    ''' final check.
    ''' </summary>
    Private Function Exec(database As String, text As String) As Object
        Using cn As New SqlConnection("Data Source=" & Sql.Server & ";Initial Catalog=" & database & ";User Id=sa;Password=pw;")
            cn.Open()
            Return New SqlCommand(text, cn).ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' A job for this test's database and folder, due at the current minute in HH:mm. Company
    ''' "Acme" and Db are what the backup file names must start with. max is the file cap that the
    ''' rotation test sets to 2.
    ''' </summary>
    Private Function Job(max As Integer) As Max_Backup_Service.Backup_Device
        Return New Max_Backup_Service.Backup_Device(2, Db, Sql.Server, Db, "sa", "pw", Folder, Format(Now, "HH:mm"), "Acme", max)
    End Function

    ''' <summary>008's main form, with the backup service running under mono-service so that the
    ''' service manager lists it (otherwise the form asks to install it and ends the program).</summary>
    Private Function OpenManager() As Max_Backup_Devices.BackUp
        System.ServiceProcess.ServiceController.GetServices()
        ' The old lock file is deleted before the start, so the wait below can only end on the
        ' lock written by the new process.
        If Not File.Exists("/tmp/MaxAutoBackup.service") Then
            File.Delete("/tmp/MaxAutoBackup.lock")
            ' The working directory is the test output folder, so the relative "Max Backup
            ' Service.exe" path resolves there.
            Service = Process.Start(New ProcessStartInfo("mono", "/usr/lib/mono/4.5/mono-service.exe -l:/tmp/MaxAutoBackup.lock -m:MaxAutoBackup ""Max Backup Service.exe""") With {
                                    .UseShellExecute = False, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory})
            ' Polls every 100 ms for at most 20 s. If no lock appears, the form is opened anyway.
            Dim until As Date = Now.AddSeconds(20)
            While Not File.Exists("/tmp/MaxAutoBackup.lock") AndAlso Now < until
                Threading.Thread.Sleep(100)
            End While
        End If
        Dim frm As New Max_Backup_Devices.BackUp
        Opened.Add(frm)
        ' Show raises Load; DoEvents lets the queued messages run before the test starts clicking.
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>
    ''' Reads the job list back the way the service does, by reloading its connection file. It
    ''' returns the first job for the database, or Nothing once that job is deleted.
    ''' </summary>
    Private Shared Function Loaded(database As String) As DeviceInfo.Max_BackUp_Device_Info
        Max_Backup_Service.code.load_connection_file()
        Return Max_Backup_Service.code.dst_details.FirstOrDefault(Function(d) d.DataBase = database)
    End Function

    ''' <summary>
    ''' The time is today plus the hour and minute, e.g. (2, 30) gives 02:30, which the job then
    ''' lists as "02:30". The answer for frm_select_time is registered before Button5 is clicked.
    ''' </summary>
    Private Shared Sub AddTime(dialog As Form, hour As Integer, minute As Integer)
        WhenOpen(Function(f) f.Name = "frm_select_time",
                 Sub(f)
                     Find(Of DateTimePicker)(f, "DateTimePicker1").Value = Today.AddHours(hour).AddMinutes(minute)
                     Find(Of Button)(f, "Button1").PerformClick()
                 End Sub)
        Find(Of Button)(dialog, "Button5").PerformClick()
    End Sub

    ''' <summary>
    ''' The database combo takes its Text, so a name that is not yet on the server (Db_copy) can be
    ''' typed in.
    ''' </summary>
    Private Sub Login(dialog As Form, database As String)
        Find(Of ComboBox)(dialog, "cmbServer").Text = Sql.Server
        Find(Of TextBox)(dialog, "txt_user_id").Text = "sa"
        Find(Of TextBox)(dialog, "txt_password").Text = "pw"
        Find(Of ComboBox)(dialog, "cmb_database").Text = database
    End Sub

    <Fact>
    Public Sub Run_BackUp_writes_the_database_to_a_file_named_from_company_database_and_time()
        ' Runs the backup directly, with neither the service nor the manager involved.
        Job(3).Run_BackUp()

        Dim files As String() = Directory.GetFiles(Folder)
        Assert.Single(files)
        ' The name must be company, database, a yyyy-MM-dd date and a six-digit time, separated by
        ' spaces, ending in .BAK.
        Assert.Matches("^Acme " & Db & " \d{4}-\d\d-\d\d \d{6}\.BAK$", Path.GetFileName(files(0)))
        Assert.True(New FileInfo(files(0)).Length > 0)
    End Sub

    <Fact>
    Public Sub Run_BackUp_keeps_at_most_Max_File_Count_of_its_files_and_removes_the_oldest()
        ' Three older files of this job, dated the 1st to the 3rd by name and by last-write time.
        ' With a cap of 2 the new backup plus the 3rd survive, and the 1st and 2nd are removed.
        For day As Integer = 1 To 3
            Dim old As String = Path.Combine(Folder, "Acme " & Db & " 2020-01-0" & day & " 000000.BAK")
            File.WriteAllText(old, "old")
            File.SetLastWriteTime(old, New Date(2020, 1, day))
        Next
        ' A file of another company for the same database, older than all the others; it must
        ' survive, so rotation counts only this job's own files.
        Dim other As String = Path.Combine(Folder, "Other " & Db & " 2020-01-01 000000.BAK")
        File.WriteAllText(other, "another job")
        File.SetLastWriteTime(other, New Date(2019, 1, 1))

        Job(2).Run_BackUp()

        ' Sorted by name, the 2020 file comes before the new one, so kept(0) is the older
        ' survivor.
        Dim kept = Directory.GetFiles(Folder, "Acme *").Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToList()
        Assert.Equal(2, kept.Count)
        Assert.Equal("Acme " & Db & " 2020-01-03 000000.BAK", kept(0))
        Assert.True(File.Exists(other))
    End Sub

    <Fact>
    Public Sub A_job_that_fails_does_not_stop_the_later_jobs_of_the_same_minute()
        ' Both jobs are due at this minute and at the next, so a run that crosses a minute
        ' boundary still finds them due.
        Dim times As New List(Of String) From {Format(Now, "HH:mm"), Format(Now.AddMinutes(1), "HH:mm")}
        ' Its database (Db_gone) was never created, so this job's backup fails; it is listed first
        ' so that the reachable job runs after the failure.
        Dim gone As New DeviceInfo.Max_BackUp_Device_Info With {.Device_Name = "gone", .Server = Sql.Server, .DataBase = Db & "_gone",
            .Login_User = "sa", .Login_Password = "pw", .BackUp_Path = Folder, .Compnay_Name = "Gone", .Max_File_Count = 2, .Timeing = times}
        Dim reachable As New DeviceInfo.Max_BackUp_Device_Info With {.Device_Name = Db, .Server = Sql.Server, .DataBase = Db,
            .Login_User = "sa", .Login_Password = "pw", .BackUp_Path = Folder, .Compnay_Name = "Acme", .Max_File_Count = 2, .Timeing = times}
        ' The service's shared job list is replaced directly instead of being loaded from file.
        Max_Backup_Service.code.dst_details = New List(Of DeviceInfo.Max_BackUp_Device_Info) From {gone, reachable}

        ' Late bound: ServiceBase's assembly is not referenced here (the service-manager stand-in is).
        Dim service As Object = Activator.CreateInstance(GetType(Max_Backup_Service.code).Assembly.GetType("Max_Backup_Service.Service1"))
        ' Late bound, through Object, since the type is only known at run time.
        service.Run_Devices()

        ' Exactly one Acme file shows that the second job still ran after the first failed.
        Assert.Single(Directory.GetFiles(Folder, "Acme " & Db & " *.BAK"))
    End Sub

    <Fact>
    Public Sub Jobs_added_edited_and_removed_in_the_manager_are_the_jobs_the_service_loads()
        Dim main = OpenManager()
        ' The answer for the add dialog is registered before Button4 opens it. Inside it, the
        ' fields are filled, two times are added and Button3 saves the job.
        WhenOpen(Function(f) f.Name = "frm_add_database",
                 Sub(f)
                     Login(f, Db)
                     Find(Of TextBox)(f, "txt_company_name").Text = "Acme"
                     Find(Of TextBox)(f, "txt_path").Text = Folder
                     Find(Of NumericUpDown)(f, "NumericUpDown1").Value = 4
                     Find(Of ComboBox)(f, "cmb_system_type_id").SelectedIndex = 2
                     AddTime(f, 2, 30)
                     AddTime(f, 14, 5)
                     Find(Of Button)(f, "Button3").PerformClick()
                 End Sub)
        Find(Of Button)(main, "Button4").PerformClick()

        Dim d = Loaded(Db)
        Assert.Equal({"02:30", "14:05"}, d.Timeing.ToArray())
        ' Count and type are compared as strings next to the text fields; the dialog's value 4 and
        ' index 2 must reach the job unchanged.
        Assert.Equal({Sql.Server, "sa", "pw", Folder, "Acme", "4", "2"},
                     {d.Server, d.Login_User, d.Login_Password, d.BackUp_Path, d.Compnay_Name, CStr(d.Max_File_Count), CStr(d.System_Type_ID)})

        Dim list = Find(Of ListBox)(main, "lst_devices")
        ' The job is listed under its device name, which is Db.
        list.SelectedIndex = list.FindStringExact(Db)
        WhenOpen(Function(f) f.Name = "frm_add_database",
                 Sub(f)
                     ' Index 0 is 02:30, the first time added, so after its removal only 14:05
                     ' remains.
                     Find(Of ListBox)(f, "lst_timing").SelectedIndex = 0
                     Find(Of Button)(f, "Button6").PerformClick()
                     Find(Of Button)(f, "Button3").PerformClick()
                 End Sub)
        Find(Of Button)(main, "Button6").PerformClick()
        Assert.Equal({"14:05"}, Loaded(Db).Timeing.ToArray())

        list.SelectedIndex = list.FindStringExact(Db)
        ' Deleting the selected job leaves nothing for Loaded to find, hence the Null.
        Find(Of Button)(main, "Button1").PerformClick()
        Assert.Null(Loaded(Db))
    End Sub

    <Fact>
    Public Sub Backup_now_writes_a_BAK_that_restore_now_restores_into_a_new_database()
        Dim main = OpenManager()
        WhenOpen(Function(f) f.Name = "frm_backupnow",
                 Sub(f)
                     Login(f, Db)
                     Find(Of TextBox)(f, "txt_path").Text = Folder
                     AnswerMsgBox("OK")
                     Find(Of Button)(f, "Button3").PerformClick()
                     Find(Of Button)(f, "Button4").PerformClick()
                 End Sub)
        Find(Of Button)(main, "Button2").PerformClick()
        ' Single fails if the backup wrote no file or more than one.
        Dim bak As String = Directory.GetFiles(Folder, "*.BAK").Single()

        WhenOpen(Function(f) f.Name = "frm_restorenow",
                 Sub(f)
                     ' The restore target is a new database name, so the restored data cannot be
                     ' confused with the source.
                     Login(f, Db & "_copy")
                     Find(Of TextBox)(f, "txt_path").Text = bak
                     AnswerMsgBox("OK")
                     Find(Of Button)(f, "Button3").PerformClick()
                     Find(Of Button)(f, "Button4").PerformClick()
                 End Sub)
        Find(Of Button)(main, "Button3").PerformClick()

        ' The copy must hold the row written in the constructor.
        Assert.Equal("tea", Exec(Db & "_copy", "SELECT name FROM items WHERE id = 1"))
    End Sub

    <Fact>
    Public Sub Backup_now_in_server_mode_writes_the_BAK_to_the_servers_own_folder()
        Dim main = OpenManager()
        WhenOpen(Function(f) f.Name = "frm_backupnow",
                 Sub(f)
                     Login(f, Db)
                     ' In server mode no path is typed; the file must land in the server's own
                     ' backup folder.
                     Find(Of RadioButton)(f, "rd_server").Checked = True
                     AnswerMsgBox("OK")
                     Find(Of Button)(f, "Button3").PerformClick()
                     Find(Of Button)(f, "Button4").PerformClick()
                 End Sub)
        Find(Of Button)(main, "Button2").PerformClick()

        ' The name must start with the database name followed by two spaces.
        Assert.Single(Directory.GetFiles(Path.Combine(Sql.DataDir, "backup"), Db & "  *.BAK"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Opened
            f.Dispose()
        Next
        ' If the key is missing, ?. skips the call; False lets the deletion pass quietly when the
        ' subkey was never written.
        Registry.LocalMachine.OpenSubKey("SOFTWARE\MaxAutoBackup", True)?.DeleteSubKeyTree(Db, False)
        If Service IsNot Nothing Then
            ' The lock file's text is passed to kill as the process id; the wait that follows
            ' gives the process up to 10 s to end.
            Process.Start("kill", File.ReadAllText("/tmp/MaxAutoBackup.lock").Trim()).WaitForExit()
            Service.WaitForExit(10000)
            ' Removing this file makes the next OpenManager start the service afresh.
            File.Delete("/tmp/MaxAutoBackup.service")
        End If
        Sql.Dispose()
        Directory.Delete(Folder, True)
    End Sub
End Class
