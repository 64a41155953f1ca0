' Installs prerequisite software for the setup wizard from a form that does its work on a
' background worker. On load the form starts the worker only if Crystal Reports or SQL Server is
' flagged. The worker calls Run, which launches each installer as a hidden child process and
' passes a progress callback that the worker relays to the progress bar. The SQL Server path
' extracts the Express package, picks an unused instance name, runs silent setup, then sets a
' fixed TCP port, restarts the service and adds a firewall rule. Errors in Run are rethrown so the
' completed handler sets the dialog result to Cancel.
Imports System.Net.NetworkInformation
Imports System.ServiceProcess
Imports System.Threading
Imports Microsoft.Win32
Imports System.Diagnostics.Eventing.Reader
Imports System.IO
Imports System.Runtime.CompilerServices
Imports System.Net.Sockets


Public Class frm_install_requerment
    ''' <summary>
    ''' Folder of installer packages beside the executable, used by the SQL extraction step; Run
    ''' builds its own paths from the assembly location instead.
    ''' </summary>
    Dim requirementfilepath As String = Application.StartupPath + "\" + "System Requirements"
    Property Install_Sqlserver2014 As Boolean
    Property Install_Visual_C As Boolean
    Property Install_Crystal_report As Boolean
    Property Install_AccessDatabaseEngine As Boolean
    ''' <summary>
    ''' Shared progress state for RunInstallerWithProgress, reset on every call, so installers run
    ''' one after another each start counting from zero.
    ''' </summary>
    Dim counter As Integer = 0
    Dim max As Integer
    Dim user As String = My.Computer.Name + "\" + Environment.UserName

    ''' <summary>
    ''' Returns True when the name is already among the instances listed by SQLServiceList, so True
    ''' means the name is taken; the filter needs an exact match on the instancename column.
    ''' </summary>
    Public Function Available_Server_Name(vl As String) As Boolean
        Dim serviceList As New Setup_Wizard.SQLServiceList
        Dim t As DataTable = serviceList.Instances.ToTable
        Dim avaliable = t.Select("instancename='" & vl & "'")
        If avaliable.Length > 0 Then
            Available_Server_Name = True
        Else
            Available_Server_Name = False
        End If
    End Function

    ''' <summary>
    ''' Tries baseName1, baseName2 and so on up to baseName1000, checking each as COMPUTER\name, and
    ''' returns the short name without the computer prefix; this local counter hides the form's
    ''' field of the same name.
    ''' </summary>
    Public Function Get_New_Instance_Name(Optional baseName As String = "GrapesServer") As String
        Dim counter As Integer = 1
        Dim maxAttempts As Integer = 1000 ' To avoid infinite loops

        Do
            Dim newInstanceName As String = $"{baseName}{counter}"
            Dim fullInstanceName As String = $"{My.Computer.Name}\{newInstanceName}"

            If Not Available_Server_Name(fullInstanceName) Then
                Return newInstanceName
            End If

            counter += 1
        Loop While counter <= maxAttempts

        MessageBox.Show("No available SQL instance name found after 1000 attempts.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ' Callers get Nothing here, after the message box, when all 1000 candidates are taken.
        Return Nothing
    End Function

    Public Sub InstallSQLServer2014WithExtract(reportProgress As Action(Of Integer))
        Try
            Dim extractPath As String = "C:\Installers\SQL2014"

            If Not Directory.Exists(extractPath) Then
                Directory.CreateDirectory(extractPath)
            End If

            Dim setupExePath As String = requirementfilepath + "\SQLEXPR_x64_ENU.exe"
            Dim extractProcess As New Process()
            extractProcess.StartInfo.FileName = setupExePath
            ' /x unpacks the Express package into extractPath and /q keeps it silent; waiting for
            ' exit guarantees SETUP.exe is on disk before it is launched below.
            extractProcess.StartInfo.Arguments = $"/x:{extractPath} /q"
            extractProcess.StartInfo.UseShellExecute = False
            extractProcess.StartInfo.CreateNoWindow = True
            extractProcess.Start()
            extractProcess.WaitForExit()

            ' Pick another name if an instance with this name already exists
            If Available_Server_Name($"{My.Computer.Name}\{code.instance_name}") Then
                code.instance_name = Get_New_Instance_Name("GrapesServer")
            End If

            Dim SQLProcess As New Process()
            SQLProcess.StartInfo.FileName = $"{extractPath}\SETUP.exe"
            SQLProcess.StartInfo.UseShellExecute = False
            SQLProcess.StartInfo.CreateNoWindow = True
            SQLProcess.StartInfo.Verb = "runas" ' Request elevation


            ' Build the installation arguments
            Dim arguments As String = ""
            arguments &= " /Q" ' Silent mode
            arguments &= " /ACTION=Install"
            arguments &= " /FEATURES=SQLENGINE,REPLICATION" ' Include required features
            ' Instance name and instance ID are kept identical, which lets later steps derive the
            ' service name and registry key from code.instance_name alone.
            arguments &= $" /INSTANCENAME={code.instance_name}"
            arguments &= $" /INSTANCEID={code.instance_name}"
            arguments &= " /SQLSVCACCOUNT=""NT AUTHORITY\Network Service"""
            arguments &= $" /SQLSYSADMINACCOUNTS=""{user}"""
            arguments &= " /SAPWD=SA_PASSWORD_PLACEHOLDER"
            arguments &= " /SECURITYMODE=SQL"
            arguments &= " /SQLSVCSTARTUPTYPE=Automatic"
            arguments &= " /TCPENABLED=1"
            arguments &= " /NPENABLED=0"
            arguments &= " /BROWSERSVCSTARTUPTYPE=Automatic"
            arguments &= " /ADDCURRENTUSERASSQLADMIN=True"
            arguments &= " /IACCEPTSQLSERVERLICENSETERMS"
            arguments &= " /ERRORREPORTING=FALSE"
            arguments &= " /UpdateEnabled=FALSE"
            arguments &= " /ENU=True"
            arguments &= " /SkipRules=RebootRequiredCheck"

            SQLProcess.StartInfo.Arguments = arguments
            SQLProcess.Start()

            ' Monitor progress while setup runs
            Dim progressCounter As Integer = 0
            Dim maxProgress As Integer = 1000

            ' Progress is time-based, not read from setup: one tick every 500 ms, reported as
            ' tick*100\1000 with integer division, so after 100 ticks (50 s) it shows 10% and it
            ' stops at 100% after 500 s even if setup is still running.
            While Not SQLProcess.HasExited
                Thread.Sleep(500)
                progressCounter += 1

                If progressCounter > maxProgress Then progressCounter = maxProgress

                reportProgress.Invoke(progressCounter * 100 \ maxProgress)
            End While

            SQLProcess.WaitForExit()
            If SQLProcess.ExitCode <> 0 Then
                MessageBox.Show($"SQL Server setup failed. Exit code: {SQLProcess.ExitCode}", "Setup Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                ' On a nonzero exit the newest folder under the setup log root, by creation time,
                ' is taken as this run's log, and its Summary.txt is opened in Notepad; the sub
                ' then returns without any port or firewall setup.
                Dim setupLogPath As String = "C:\Program Files\Microsoft SQL Server\120\Setup Bootstrap\Log"
                Dim allLogDirs = Directory.GetDirectories(setupLogPath)
                Dim latestLogDir = allLogDirs.OrderByDescending(Function(d) Directory.GetCreationTime(d)).FirstOrDefault()

                Dim summaryLog = Path.Combine(latestLogDir, "Summary.txt")
                If File.Exists(summaryLog) Then
                    Process.Start("notepad.exe", summaryLog)
                End If

                Exit Sub
            End If


            ' Configure ports and firewall
            ConfigureSqlPortAndFirewall(code.instance_name, 1433)
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Installation Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Rethrowing after the message lets Run's handler and the background worker see the
            ' failure, so the dialog ends with Cancel.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Returns the chosen port, or -1 if any step throws; InstallSQLServer2014WithExtract discards
    ''' the value.
    ''' </summary>
    Public Function ConfigureSqlPortAndFirewall(instanceName As String, Optional startPort As Integer = 1433) As Integer
        Try
            ' Step 1: Find an available port
            Dim usedPorts = New HashSet(Of Integer)(System.Net.NetworkInformation.IPGlobalProperties.
                            GetIPGlobalProperties().
                            GetActiveTcpListeners().
                            Select(Function(p) p.Port))

            ' Walks upward from startPort past ports with an active TCP listener: with 1433 and
            ' 1434 in use and startPort 1433, the loop settles on 1435.
            Dim port As Integer = startPort
            While usedPorts.Contains(port)
                port += 1
            End While

            ' Step 2: Set port in registry
            Dim regPath As String = $"SOFTWARE\Microsoft\Microsoft SQL Server\MSSQL12.{instanceName}\MSSQLServer\SuperSocketNetLib\Tcp\IPAll"
            ' The 64-bit registry view is opened explicitly so the x64 instance's keys are
            ' reached; if the key is absent, the port is silently not written but the service
            ' restart and firewall rule still run.
            Using baseKey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry64), regKey = baseKey.OpenSubKey(regPath, True)
                If regKey IsNot Nothing Then
                    regKey.SetValue("TcpPort", port.ToString(), Microsoft.Win32.RegistryValueKind.String)
                    ' Clearing TcpDynamicPorts leaves the static TcpPort as the only listening
                    ' setting for IPAll.
                    regKey.SetValue("TcpDynamicPorts", "", Microsoft.Win32.RegistryValueKind.String)
                End If
            End Using


            ' Step 3: Restart the instance service
            Dim serviceName As String = $"MSSQL${instanceName}"
            ' Named instances run as the service MSSQL$<instance>; the stop and start are what
            ' make the new port take effect, each waiting up to 10 seconds and throwing into the
            ' catch on timeout.
            Dim sc As New ServiceController(serviceName)
            If sc.Status = ServiceControllerStatus.Running Then
                sc.Stop()
                sc.WaitForStatus(ServiceControllerStatus.Stopped, TimeSpan.FromSeconds(10))
            End If
            sc.Start()
            sc.WaitForStatus(ServiceControllerStatus.Running, TimeSpan.FromSeconds(10))

            ' Step 4: Add firewall rule
            Dim fw As New Process()
            fw.StartInfo.FileName = "cmd.exe"
            ' The rule admits inbound TCP only on the chosen port and is named after it, so
            ' different ports get distinct rule names.
            fw.StartInfo.Arguments = $"/c netsh advfirewall firewall add rule name=""SQL Server TCP {port}"" dir=in action=allow protocol=TCP localport={port}"
            fw.StartInfo.CreateNoWindow = True
            fw.StartInfo.UseShellExecute = False
            fw.Start()
            fw.WaitForExit()

            Return port
        Catch ex As Exception
            MessageBox.Show("Port configuration failed: " & ex.Message)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Reports a raw count, not a percentage: the loop adds one per second, capped at progressMax,
    ''' so with 300 the bar reaches its 100 limit after about 100 seconds because ProgressChanged
    ''' clamps the value.
    ''' </summary>
    Private Sub RunInstallerWithProgress(fileName As String, arguments As String, progressMax As Integer, reportProgress As Action(Of Integer))
        Me.max = progressMax
        Me.counter = 0 ' Reset progress counter

        Dim installerProcess As New Process()
        installerProcess.StartInfo.FileName = fileName
        installerProcess.StartInfo.Arguments = arguments
        installerProcess.StartInfo.UseShellExecute = False
        installerProcess.StartInfo.CreateNoWindow = True
        installerProcess.StartInfo.Verb = "runas"
        installerProcess.Start()

        ' WaitForExit(1000) returns False while the process is still running, which gives one
        ' iteration per second.
        While Not installerProcess.WaitForExit(1000)
            installerProcess.Refresh()

            counter += 1
            If counter > max Then counter = max ' Cap progress
            reportProgress.Invoke(counter)

            If installerProcess.HasExited Then Exit While
        End While
    End Sub

    ''' <summary>
    ''' Order matters: Crystal Reports installs first, then the SQL engine, then the command-line
    ''' utilities MSI, all on the worker thread; exceptions are shown and rethrown so
    ''' RunWorkerCompleted receives them in e.Error.
    ''' </summary>
    Function Run(reportProgress As Action(Of Integer))
        Try
            Dim exeFolder As String = IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location)

            ' Install prerequisites
            If Install_Crystal_report Then
                RunInstallerWithProgress("msiexec.exe",
                    $"/i ""{exeFolder}\System Requirements\CR13SP28MSI32_0-10010309.msi"" /qf /passive /log ""{exeFolder}\log.txt""",
                    300, reportProgress)

            End If
            If Install_Sqlserver2014 Then
                InstallSQLServer2014WithExtract(reportProgress)
                RunInstallerWithProgress("msiexec.exe",
                    $"/i ""{exeFolder}\System Requirements\SqlCmdLnUtils.msi"" /quiet /norestart",
                        80, reportProgress)

            End If


            ' Final progress to 100%
            reportProgress.Invoke(100)
        Catch ex As Exception
            MsgBox(ex.Message)
            Throw
        End Try

    End Function

    ''' <summary>
    ''' With nothing to install, the dialog closes immediately with OK and no worker is started.
    ''' </summary>
    Private Sub frm_install_requerment_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Install_Crystal_report Or Install_Sqlserver2014 Then
            BackgroundWorker1.WorkerReportsProgress = True
            BackgroundWorker1.RunWorkerAsync()
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Run blocks on the worker thread; progress crosses to the UI thread through
        ' ReportProgress and the ProgressChanged event.
        Run(Sub(progress) BackgroundWorker1.ReportProgress(progress))
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ProgressBar1.Maximum = 100 ' Always fixed to 100
        ProgressBar1.Value = Math.Min(e.ProgressPercentage, 100)
    End Sub


    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ProgressBar1.Value = ProgressBar1.Maximum ' Ensure full progress
        ' Cancel results whenever Run threw, which includes a failed SQL install because its
        ' handler rethrows.
        Me.DialogResult = If(e.Error Is Nothing, Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Cancel)
    End Sub


    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Try
            ' Answering No leaves the dialog open and the worker still running; any exception in
            ' this handler ends the whole application through End.
            If MsgBox("Are you sure want to exit setup ?", MsgBoxStyle.YesNo) = vbYes Then
                Me.DialogResult = vbCancel
            End If
        Catch ex As Exception
            End
        End Try
    End Sub
End Class
