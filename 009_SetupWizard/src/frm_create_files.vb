' Copies an application's payload out of embedded resources into a chosen install folder and
' registers it with Windows. Load proposes a default folder, Button1 lets the user pick another,
' and btn_next_Click does the work: it offers to kill a running instance of the app, stops two
' Windows services, writes executables, an icon and every entry of a resource set to disk, updates
' the stored connection, writes an uninstall registry entry and then adjusts the backup service.
' The two service-name fields are used both by the stop step and by the Finally block that
' restarts the services, so the services are restarted even when copying fails. Service lookups
' scan ServiceController.GetServices for an exact ServiceName match, and most of their errors are
' swallowed.
Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Management
Imports System.Reflection
Imports System.ServiceProcess

Public Class frm_create_files
    ''' <summary>
    ''' Service stopped before copying so its files can be replaced, and restarted in the Finally of
    ''' btn_next_Click.
    ''' </summary>
    Private Kitchen_print_service As String = "Grapes Central Printing Service"
    ''' <summary>
    ''' Same stop-then-restart treatment as the field above; GetServiceFilePath and SetBackUpService
    ''' spell the same name out as a literal.
    ''' </summary>
    Private backupServiceName As String = "MaxAutoBackup"

    ''' <summary>
    ''' Set by btn_next_Click to the full path of the main executable once it has been written.
    ''' </summary>
    Public Property Application_path As String
    ''' <summary>
    ''' When True, btn_next_Click skips Create_Login.
    ''' </summary>
    Public Is_Upgrade As Boolean = False
    Public filename As String = "Contoso"
    ''' <summary>
    ''' Written to the registry as DisplayVersion, and read through code.frmcreatefiles when the
    ''' connection is updated.
    ''' </summary>
    Public Application_Version As String
    Public conn_name As String = "Grapes Solution"

    ''' <summary>
    ''' e.Cancel is always set, so this form never closes itself; only on a Yes answer is Form1
    ''' closed.
    ''' </summary>
    Private Sub frm_welcome_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Cancelling first means the form stays open whether the user answers Yes or No.
        e.Cancel = True

        Dim ans As Integer
        ans = MsgBox("Are you sure ,you want to cancel installing application?", MsgBoxStyle.YesNo)
        If (ans = MsgBoxResult.Yes) Then
            Form1.Close()
        End If

    End Sub
    Sub SaveToDisk(ByVal resourceName As String, ByVal fileName As String)
        Dim asm = System.Reflection.Assembly.GetExecutingAssembly()
        'check the resource name passed in
        'if exists, save it to disk
        For Each item As String In asm.GetManifestResourceNames()
            ' Case-insensitive substring match, so a short resourceName can match a longer
            ' manifest name; only the first match in manifest order is written.
            If item.ToLower().IndexOf(resourceName.ToLower) <> -1 Then
                Using resFilestream As IO.Stream = asm.GetManifestResourceStream(item)
                    If resFilestream IsNot Nothing Then
                        Using br As New IO.BinaryReader(resFilestream)
                            ' Reads the whole resource in one call, so resources larger than
                            ' Integer.MaxValue bytes cannot be handled here.
                            Dim ba As Byte() = br.ReadBytes(CInt(resFilestream.Length))
                            ' FileMode.Create truncates an existing file, so a longer old file
                            ' leaves no trailing bytes.
                            Using fs As New System.IO.FileStream(fileName, IO.FileMode.Create)
                                Using bw As New BinaryWriter(fs)
                                    bw.Write(ba)
                                    Exit For
                                End Using
                            End Using
                        End Using
                    End If
                End Using
                ' Also reached when the matched stream is Nothing, so later matching names are
                ' never tried.
                Exit For
            End If
        Next
    End Sub
    Private Sub frm_create_files_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Escape act as the Next and Cancel buttons by calling their handlers directly.
        Select Case e.KeyCode

            Case Keys.Enter
                btn_next_Click(sender, New EventArgs())

            Case Keys.Escape
                btn_cancel_Click(sender, New EventArgs())

        End Select
    End Sub

    Private Sub frm_create_files_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' A path already in the box is kept, so returning to this form does not reset the user's
        ' choice.
        If TextBox1.Text = "" Then
            Dim drive As String
            ' If the Program Files path already contains x86 it is used as is; otherwise the x86
            ' folder name is derived, e.g. C:\Program Files becomes C:\Program Files (x86).
            If My.Computer.FileSystem.SpecialDirectories.ProgramFiles.Contains("x86") = True Then
                drive = My.Computer.FileSystem.SpecialDirectories.ProgramFiles
            Else
                drive = My.Computer.FileSystem.SpecialDirectories.ProgramFiles.Replace("\Program Files",
                                "\Program Files (x86)")
            End If

            ' On a machine with no x86 folder the derived path does not exist, so the plain
            ' Program Files folder is used instead.
            If Directory.Exists(drive) = False Then
                TextBox1.Text = Path.Combine(My.Computer.FileSystem.SpecialDirectories.ProgramFiles,
                                    "Contoso Systems\Grapes Solution")

            Else
                TextBox1.Text = Path.Combine(drive, "Contoso Systems\Grapes Solution")
            End If
        End If


    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The same two-level vendor and product subfolder is appended, e.g. choosing D:\Apps
            ' yields D:\Apps\ followed by that subfolder pair.
            TextBox1.Text = Path.Combine(
                FolderBrowserDialog1.SelectedPath,
                "Contoso Systems\Grapes Solution"
            )
        End If

    End Sub

    ''' <summary>
    ''' The .lnk file is created in the TargetName folder with the name ShortCutName and points at
    ''' ShortCutPath.
    ''' </summary>
    Private Function CreateShortCut(
        ByVal TargetName As String,
        ByVal ShortCutPath As String,
        ByVal ShortCutName As String
    ) As Boolean
        Try
            Dim objShell As Object
            Dim objShortCut As Object

            ' Late-bound COM calls through the Windows Script Host shell object; every member
            ' access below is resolved at run time.
            objShell = CreateObject("WScript.Shell")
            objShortCut = objShell.CreateShortcut(TargetName _
            & "\" _
            & ShortCutName _
            & ".lnk")
            objShortCut.TargetPath = ShortCutPath
            ' WindowStyle 1 opens the target in a normal window.
            objShortCut.WindowStyle = 1
            objShortCut.Save()
            Return True
        Catch ex As Exception
            ' After the message the function ends without a Return, so the caller gets False.
            MsgBox(ex.Message)
        End Try
    End Function

    Public Sub Delete_Old_files(filepth As String)
        ' Each delete has its own Try so one locked file does not stop the others; File.Delete
        ' does not throw for a missing file.
        Try

            File.Delete(filepth & "\" & "GrapesCM.exe")

        Catch ex As Exception
        End Try
        Try

            File.Delete(filepth & "\" & "grapesmail.dll")

        Catch ex As Exception
        End Try
        Try

            File.Delete(filepth & "\" & "SetupGrapesPrintingService.msi")

        Catch ex As Exception
        End Try
    End Sub

    Public Sub StartService(nm As String)
        Try

            Dim sc As ServiceController
            ' Starts every service whose name matches; an already-running service makes Start
            ' throw, which is swallowed.
            For Each sc In ServiceController.GetServices
                If sc.ServiceName = nm Then

                    sc.Start()

                End If
            Next

        Catch ex As Exception

        End Try
    End Sub

    Public Sub StopService(ByVal serviceName As String)
        Try
            Dim sc As ServiceController
            For Each sc In ServiceController.GetServices
                If sc.ServiceName = serviceName Then
                    ' Stop only sends the request and does not wait for the Stopped state.
                    If sc.Status = ServiceProcess.ServiceControllerStatus.Running Then
                        sc.Stop()
                    End If
                    Exit For

                End If
            Next
            'Catch in the case that the service is already stopped
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btn_next_Click(sender As Object, e As EventArgs) Handles btn_next.Click


        Try

            Dim procc As Process
            ' Repeats until no matching process is found or the user agrees to kill it; answering
            ' No re-checks and asks again.
            While (1 = 1)
                ' A Nothing result is taken to mean no such process is running.
                procc = Get_Runing_Process("Grapes_System")
                If (Not IsNothing(procc)) Then
                    If (MsgBox("There Is GRAPES System is running you must close it To Continue , If you want to close it press 'Yes' and continue setup.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                        procc.Kill()
                        Exit While
                    End If
                Else
                    Exit While
                End If
            End While
            ' Stopping the services before writing lets their executables and DLLs in the install
            ' folder be overwritten; the one-second pause gives the first stop time before the
            ' second.
            StopService(Kitchen_print_service)
            System.Threading.Thread.Sleep(1000)
            StopService(backupServiceName)
            If Not Directory.Exists(TextBox1.Text) Then
                Directory.CreateDirectory(TextBox1.Text)
            End If

            If (Is_Upgrade = False) Then
                Create_Login()

            End If

            Dim app_path As String = TextBox1.Text
            Dim memStream As System.IO.MemoryStream
            Dim fs As IO.FileStream
            Dim resourceEntries As IDictionaryEnumerator

            ' Both branches load the same resource.
            If Is_OS_64Bit() = True Then
                memStream = New System.IO.MemoryStream(My.Resources.MelriLio)
            Else
                memStream = New System.IO.MemoryStream(My.Resources.MelriLio)
            End If

            ' FileMode.Create truncates an existing file, so no old bytes remain.
            fs = New System.IO.FileStream(app_path & "\MelriLio.exe", FileMode.Create)
            memStream.WriteTo(fs)
            memStream.Close()
            fs.Close()

            Application_path = app_path & "\MelriLio.exe"

            If CheckBox1.Checked = True Then
                CreateShortCut(My.Computer.FileSystem.SpecialDirectories.Desktop, app_path & "\MelriLio.exe", "MelriLio")
            End If

            Delete_Old_files(app_path)
            memStream = New System.IO.MemoryStream(My.Resources.rs_dll_files.Max_Backup_Service)
            ' Deleting first matters because FileMode.OpenOrCreate does not truncate, and a
            ' shorter new file written over a longer old one would otherwise keep the old tail.
            If (File.Exists(app_path & "\Max Backup Service.exe")) Then
                File.Delete(app_path & "\Max Backup Service.exe")
            End If
            fs = New System.IO.FileStream(app_path & "\Max Backup Service.exe", FileMode.OpenOrCreate)
            memStream.WriteTo(fs)
            memStream.Close()
            fs.Close()
            memStream.Dispose()
            fs.Dispose()


            'write barcode print
            memStream = New System.IO.MemoryStream(My.Resources.rs_dll_files.Grapes_Barcode_Printing)
            fs = New System.IO.FileStream(app_path & "\BarcodePrint.exe", FileMode.Create)
            memStream.WriteTo(fs)
            memStream.Close()
            fs.Close()
            memStream.Dispose()
            fs.Dispose()


            memStream = New System.IO.MemoryStream(My.Resources.rs_dll_files.Max_Backup_Devices)

            If File.Exists(app_path & "\MaxSolution Backup Devices.exe") Then
                File.Delete(app_path & "\MaxSolution Backup Devices.exe")
            End If

            fs = New System.IO.FileStream(app_path & "\MaxSolution Backup Devices.exe", FileMode.OpenOrCreate)
            memStream.WriteTo(fs)
            memStream.Close()
            fs.Close()
            memStream.Dispose()
            fs.Dispose()

            memStream = New System.IO.MemoryStream(My.Resources.rs_dll_files.MaxCon)
            If File.Exists(app_path & "\MaxCon.exe") Then
                File.Delete(app_path & "\MaxCon.exe")
            End If
            fs = New System.IO.FileStream(app_path & "\MaxCon.exe", FileMode.OpenOrCreate)
            memStream.WriteTo(fs)
            memStream.Close()
            fs.Close()
            memStream.Dispose()
            fs.Dispose()

            'Uninstall
            memStream = New System.IO.MemoryStream(My.Resources.UNINSTALL)
            fs = New System.IO.FileStream(app_path & "\UNINSTALL.exe", FileMode.Create)
            memStream.WriteTo(fs)
            memStream.Close()
            fs.Close()
            memStream.Dispose()
            fs.Dispose()

            memStream = New System.IO.MemoryStream(My.Resources.rs_dll_files.MaxMaintainDatabase)
            fs = New System.IO.FileStream(app_path & "\MaxMaintainDatabase.exe", FileMode.Create)
            memStream.WriteTo(fs)
            memStream.Close()
            fs.Close()
            memStream.Dispose()
            fs.Dispose()

            ' The name must be the full manifest resource name, including its namespace prefix.
            Dim appIcon As Drawing.Icon = EmbeddedImage("Setup_Wizard.grapesicon.ico")
            fs = New System.IO.FileStream(app_path & "\grapesicon.ico", FileMode.Create)

            appIcon.Save(fs)
            appIcon.Dispose()
            fs.Close()
            fs.Dispose()

            ' Builds a ResourceManager over the rs_dll_files resources and takes the
            ' invariant-culture set, creating it if needed but without parent fallback.
            resourceEntries = (New System.Resources.ResourceManager(My.Resources.rs_dll_files.ResourceManager.BaseName, Me.[GetType]().Assembly)).GetResourceSet(CultureInfo.InvariantCulture, True, False).GetEnumerator()
            ' First pass only counts entries to size the progress bar; Reset rewinds for the
            ' second pass that writes them.
            ProgressBar1.Maximum = 0
            While resourceEntries.MoveNext
                ProgressBar1.Maximum += 1

            End While
            ProgressBar1.Value = 0

            resourceEntries.Reset()
            While (resourceEntries.MoveNext())

                Try
                    ' DoEvents keeps the label and progress bar repainting during the long copy.
                    System.Windows.Forms.Application.DoEvents()
                    Label2.Text = "Creating " & resourceEntries.Key.ToString
                    Dim rs As Object = My.Resources.rs_dll_files.ResourceManager.GetObject(resourceEntries.Key)
                    ' Each key becomes a DLL file name with underscores turned into dots, e.g. key
                    ' A_B_C gives app_path\A.B.C.dll.
                    Dim filename = app_path & "\" & Replace(resourceEntries.Key.ToString, "_", ".") & ".dll"

                    ' The MaxTP entry is written next to the backup service's executable when that
                    ' service's folder can be found, otherwise into the install folder.
                    If resourceEntries.Key = "MaxTP" Then
                        Dim serviec_path As String = GetServiceFilePath("MaxAutoBackup")
                        If (Not IsNothing(serviec_path)) Then
                            filename = serviec_path & "\" & Replace(resourceEntries.Key.ToString, "_", ".") & ".dll"
                        End If
                    End If
                    If (File.Exists(filename)) Then
                        File.Delete(filename)

                    End If
                    ' rs is converted late-bound to a byte array; a non-byte resource fails here
                    ' and falls into the general Catch.
                    memStream = New System.IO.MemoryStream(rs, False)
                    fs = New System.IO.FileStream(filename, FileMode.OpenOrCreate)
                    memStream.WriteTo(fs)
                    memStream.Close()
                    fs.Close()
                    memStream.Dispose()
                    fs.Dispose()

                    ProgressBar1.Value += 1
                    System.Windows.Forms.Application.DoEvents()
                Catch ex As IOException
                    Throw
                Catch ex As Exception
                End Try
            End While

            ' Only when a connection has been set up earlier in the wizard are its details saved,
            ' together with the version and install folder.
            If Not IsNothing(mycon.con) Then
                code.frm_conn.Update_Connection(mycon.con.Connectionname, mycon.con.servername, mycon.con.databasename, mycon.con.userid, mycon.con.password, code.frmcreatefiles.Application_Version, app_path, "REST")
            End If
            Createinstaller()

            SetBackUpService()
            Me.Hide()
            frm_finish.Show()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs after success and failure alike, so the services are always asked to start
            ' again.
            StartService(Kitchen_print_service)
            StartService(backupServiceName)
        End Try
    End Sub
    Function GetServiceFilePath(ByVal service_name As String) As String

        Try

            Dim sc As ServiceController
            For Each sc In ServiceController.GetServices
                If sc.ServiceName = service_name Then
                    ' Queries WMI for the service's registered command line.
                    Dim wmiService As New ManagementObject("Win32_Service.Name='" & sc.ServiceName & "'")
                    wmiService.Get()
                    Dim service_path As String = wmiService("PathName")
                    'remove quotes if exist
                    service_path = service_path.Replace("""", "")
                    Dim fi As FileInfo = New FileInfo(service_path)
                    Return fi.DirectoryName

                End If
            Next

        Catch ex As Exception
        End Try
    End Function

    Public Sub TerminateService(ByVal serviceName As String)
        Try
            Dim sc As ServiceController
            For Each sc In ServiceController.GetServices
                If sc.ServiceName = serviceName Then
                    ' Stop is sent only to a running service, and only the first match is handled.
                    If sc.Status = ServiceProcess.ServiceControllerStatus.Running Then
                        sc.Stop()
                    End If
                    Exit For

                End If
            Next

        Catch ex As Exception
        End Try


    End Sub

    Sub SetBackUpService()
        Try
            Dim _serviceName As String = "MaxAutoBackup"
            Dim sc As ServiceController
            For Each sc In ServiceController.GetServices
                If sc.ServiceName = _serviceName Then
                    ' A stopped service is started, a running one is stopped and awaited for up to
                    ' 30 seconds, and a paused one is resumed; other states are left alone.
                    Select Case sc.Status
                        Case ServiceProcess.ServiceControllerStatus.Stopped
                            'start service
                            sc.Start()
                        Case ServiceProcess.ServiceControllerStatus.Running
                            sc.Stop()
                            sc.WaitForStatus(ServiceProcess.ServiceControllerStatus.Stopped, TimeSpan.FromSeconds(30))
                        Case ServiceProcess.ServiceControllerStatus.Paused
                            sc.Continue()

                    End Select

                End If
            Next

        Catch ex As Exception
        End Try
    End Sub
    Public Function EmbeddedImage(ByVal Name As String) As Drawing.Icon
        ' An unknown name gives a Nothing stream, which makes the Icon constructor throw.
        Return New Drawing.Icon(Assembly.GetExecutingAssembly().GetManifestResourceStream(Name))
    End Function
    Public Function StreamToByteArray(ByVal inputStream As IO.Stream) As MemoryStream

        ' The buffer is one byte longer than the stream because VB array bounds are inclusive.
        Dim bytes As Object = New Byte(CInt(inputStream.Length)) {}
        Dim ms As New MemoryStream()
        Dim total As Integer = CInt(inputStream.Length)

        Dim count As Integer = inputStream.Read(bytes, 0, bytes.Length)
        ' Copies in buffer-sized chunks until Read returns 0, so a short read is followed by
        ' further reads.
        While count > 0
            ms.Write(bytes, 0, count)
            count = inputStream.Read(bytes, 0, bytes.Length)
        End While
        ms.Flush()
        ' The returned MemoryStream is positioned at its end, so a caller must reset Position
        ' before reading it.
        Return ms
    End Function
    Private Sub Create_Login()
    End Sub

    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        ' Cancel goes back to the server form rather than ending the setup; closing the window is
        ' what offers to quit.
        code.frmserver.Show()
        Me.Hide()

    End Sub


    Private Sub Createinstaller()

        Try


            Dim targetDir As String = TextBox1.Text
            Dim DisplayName As String = "Grapes"
            Dim DisplayVersion As String = IsNull(Application_Version, "")
            Dim DisplayIcon As String = targetDir & "\grapesicon.ico"
            Dim Publisher As String = "Contoso Systems"
            Dim UninstallString As String = targetDir & "\UNINSTALL.exe"
            Dim InstallPath As String = targetDir
            Dim SetupLocation As String = TextBox1.Text

            Dim regKey As Microsoft.Win32.RegistryKey
            ' Opening the Uninstall key for writing under HKLM needs administrator rights; without
            ' them it throws and the message is shown.
            Dim uninstallKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey(
                        "Software\Microsoft\Windows\CurrentVersion\Uninstall",
                         True)
            ' CreateSubKey opens an existing key, so running setup again overwrites the same
            ' values.
            regKey = uninstallKey.CreateSubKey(DisplayName)
            regKey.SetValue("DisplayName", DisplayName, Microsoft.Win32.RegistryValueKind.String)
            regKey.SetValue("DisplayVersion", DisplayVersion, Microsoft.Win32.RegistryValueKind.String)
            regKey.SetValue("DisplayIcon", DisplayIcon, Microsoft.Win32.RegistryValueKind.String)
            regKey.SetValue("Publisher", Publisher, Microsoft.Win32.RegistryValueKind.String)
            regKey.SetValue("UninstallString", UninstallString, Microsoft.Win32.RegistryValueKind.String)
            ' UninstallPath holds the same uninstaller path as UninstallString.
            regKey.SetValue("UninstallPath", UninstallString, Microsoft.Win32.RegistryValueKind.String)
            regKey.SetValue("InstallLocation", InstallPath, Microsoft.Win32.RegistryValueKind.String)
            regKey.SetValue("SetupLocation", SetupLocation, Microsoft.Win32.RegistryValueKind.String)
            regKey.Close()
            uninstallKey.Close()
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub


    Private Sub frm_create_files_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

    End Sub
End Class
