' Installs the selected prerequisites one after another on a background worker and shows their
' progress. The Install_ properties pick the steps, Load starts the worker, and Run launches each
' installer as a process and polls it once a second, reporting an elapsed-second counter. The
' fields max and counter are shared between Run and ProgressChanged: Run sets max for each step,
' and ProgressChanged copies it into the bar's Maximum. RunWorkerCompleted then closes the dialog
' with OK or Cancel, depending on whether Run threw.
Imports System.ComponentModel
imports Microsoft.SqlServer
Public Class frm_install_requerment
    Public Property  Install_Sqlserver2005 As Boolean
    Public Property Install_Crystal_report As Boolean
    Public property Install_Report_Viewer As Boolean
    ''' <summary>
    ''' Folder beside the executable that holds the installer files; of the steps, only the database
    ''' server step reads this field.
    ''' </summary>
    dim requirementfilepath As string= Application.StartupPath & "\System Requirements"
    ''' <summary>
    ''' Seconds elapsed in the current step; every step resets it to zero before starting its
    ''' installer.
    ''' </summary>
    dim counter as Integer = 0
    ''' <summary>
    ''' Bar length for the current step, set by Run and applied to the bar in ProgressChanged.
    ''' </summary>
    dim max As Integer
    ''' <summary>
    ''' Returns True when the service list holds a row whose instancename equals vl exactly as
    ''' passed; callers here pass the COMPUTER\instance form.
    ''' </summary>
    public Function Available_Server_Name(vl As String) As Boolean
        Dim sql_service_list As New SQLServiceList
        If sql_service_list.Instances().ToTable.Select("instancename='" & vl & "'").Length > 0 Then
            Return True
        else
            Return False
        End If
    End Function
   ''' <summary>
   ''' Tries Grapes_Server1 through Grapes_Server1000 and returns the first name whose COMPUTER\name
   ''' form Available_Server_Name does not find. For example, if only Grapes_Server1 exists, the
   ''' result is Grapes_Server2. The result is Nothing when all 1000 names are taken.
   ''' </summary>
   Public Function Get_New_Instance_Name() as String
        Dim ss As String
        For i As Integer = 1 To 1000
            ss = "Grapes_Server" & i
            If Available_Server_Name(My.Computer.Name & "\" & ss) = False Then
                return  ss
            End If
        Next

        return  Nothing

    End Function
    Dim myProcess As Process
    Public Sub Run()
        Try

            myProcess = New Process()

            ' Computer-qualified account of the current user, which the database step passes as
            ' the sysadmin account.
            Dim username as  string = my.Computer.Name & "\" &  Environment.UserName

            ' Steps run in a fixed order: the reporting runtime MSI, the database server, then two
            ' report viewer packages. Each step waits for its installer to exit before the next
            ' one starts.
            If Install_Crystal_report = True Then

                ' With a bar length of 300, the counter stops growing after 300 seconds of install
                ' time.
                max = 300
                counter = 0

                myProcess = New Process()
                myProcess.StartInfo.UseShellExecute = False
                myProcess.StartInfo.CreateNoWindow = False
                myProcess.StartInfo.Verb = "runas"
                dim filepath As String = System.IO.Path.Combine(Application.StartupPath, Application.StartupPath & "\System Requirements\" &  "CR13SP28MSI32_0-10010309.msi")

                dim logpath As String = System.IO.Path.Combine(Application.StartupPath, Application.StartupPath & "\" &  "log.txt")
                ' The MSI is installed through msiexec with a basic UI, and a log is written to
                ' log.txt beside the executable.
                myProcess.StartInfo.FileName = "msiexec.exe"
                Dim args = " /i "

                args &= " """ & filepath & """"
                args &= " /qf "
                args &= " /passive"
                args &= " /log """ & logpath

                myProcess.StartInfo.Arguments = args
                myProcess.Start()

                ' WaitForExit(1000) returns False while the installer is still running, so each
                ' pass takes about one second. The counter is clamped to the bar's current
                ' Maximum, so a long install keeps the bar full instead of passing its limit.
                Do While Not myProcess.WaitForExit(1000)
                    myProcess.Refresh()
                    counter += 1
                    If counter >= ProgressBar1.Maximum Then
                        counter = ProgressBar1.Maximum
                    End If
                    BackgroundWorker1.ReportProgress(counter)

                    If myProcess.HasExited Then
                        Exit Do
                    End If
                Loop
            End If


            If Install_Sqlserver2005 = True Then

                ' An existing instance with the same name would clash with /INSTANCENAME, so a
                ' free Grapes_Server name replaces it first.
                if Available_Server_Name(My.Computer.Name & "\" & instance_name)  = True Then

                        instance_name = Get_New_Instance_Name()
                End if

                ' This step gets the longest bar, 900 seconds.
                max = 900
                counter = 0
                myProcess.StartInfo.FileName = requirementfilepath & "\" & "SQLEXPRWT_x86_ENU.exe"


                myProcess.StartInfo.UseShellExecute = False
                myProcess.StartInfo.CreateNoWindow = True
                myProcess.StartInfo.Verb = "runas"

                ' Unattended install of the engine and management tools as the chosen instance.
                ' Services run under NETWORK SERVICE and start automatically, the current user is
                ' made an admin, TCP is enabled and mixed-mode authentication is used.
                dim args = " /q /ACTION=Install /INSTANCENAME=" & instance_name & " /SQLSVCACCOUNT=""NT AUTHORITY\NETWORK SERVICE""  /SQLSYSADMINACCOUNTS=""" & username & """ /AGTSVCACCOUNT=""NT AUTHORITY\NETWORK SERVICE""  /IACCEPTSQLSERVERLICENSETERMS"
                    args &= " /BROWSERSVCSTARTUPTYPE=Automatic"
                    args &= " /ADDCURRENTUSERASSQLADMIN=True /TCPENABLED=1"
                    args &= " /FEATURES=SQLENGINE,SSMS"
                    args &= " /Hideconsole"
                    args &= " /SAPWD=YOUR_SA_PASSWORD"
                    args &= " /SQLSVCSTARTUPTYPE=Automatic"
                    args &= " /SECURITYMODE=SQL"

                myProcess.StartInfo.Arguments = args
                myProcess.Start()

                Do While Not myProcess.WaitForExit(1000)
                    myProcess.Refresh()
                    counter += 1
                    If counter >= ProgressBar1.Maximum Then
                        counter = ProgressBar1.Maximum
                    End If
                    BackgroundWorker1.ReportProgress(counter)
                    If myProcess.HasExited Then
                        Exit Do
                    End If
                Loop

            End If

            If Install_Report_Viewer = True Then
                max = 100
                counter = 0
                myProcess = New Process()
                myProcess.StartInfo.UseShellExecute = True

                myProcess.StartInfo.CreateNoWindow = False
                ' Path.Combine with a single element returns that path unchanged.
                Dim filepath As String = System.IO.Path.Combine(new String() {Application.StartupPath & "\System Requirements\ReportViewer.exe"})
                myProcess.StartInfo.Verb = "runas"
                myProcess.StartInfo.FileName = filepath
                myProcess.StartInfo.Arguments = "/q " & filepath
                myProcess.Start()

                Do While Not myProcess.WaitForExit(1000)
                    myProcess.Refresh()
                    counter += 1
                    If counter >= ProgressBar1.Maximum Then
                        counter = ProgressBar1.Maximum
                    End If
                    BackgroundWorker1.ReportProgress(counter)
                    If myProcess.HasExited Then
                        Exit Do
                    End If
                Loop
            End If


            ' Second report viewer package, run the same way from ReportViewer_2.exe under the
            ' same flag.
            If Install_Report_Viewer = True Then
                max = 100
                counter = 0
                myProcess = New Process()
                myProcess.StartInfo.UseShellExecute = True

                myProcess.StartInfo.CreateNoWindow = False
                Dim filepath As String = System.IO.Path.Combine(new String() {Application.StartupPath & "\System Requirements\ReportViewer_2.exe"})
                myProcess.StartInfo.Verb = "runas"
                myProcess.StartInfo.FileName = filepath
                myProcess.StartInfo.Arguments = "/q " & filepath
                myProcess.Start()

                Do While Not myProcess.WaitForExit(1000)
                    myProcess.Refresh()
                    counter += 1
                    If counter >= ProgressBar1.Maximum Then
                        counter = ProgressBar1.Maximum
                    End If
                    BackgroundWorker1.ReportProgress(counter)
                    If myProcess.HasExited Then
                        Exit Do
                    End If
                Loop
            End If

            ' Fills the bar once the last installer started has exited.
            If myProcess.HasExited = True Then
                BackgroundWorker1.ReportProgress(100)
            End If

        Catch ex As Exception
            ' The error is shown here and passed on, so RunWorkerCompleted returns Cancel.
            MsgBox(ex.Message)
            Throw
        End Try
    End Sub


    Private Sub frm_install_requerment_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The worker starts only when the reporting runtime, the database server or the report
        ' viewer was picked. Otherwise the dialog closes at once with OK.
        If Install_Crystal_report = True Or Install_Sqlserver2005 = True Or Install_Report_Viewer = True Then
                BackgroundWorker1.RunWorkerAsync()
        Else
                Me.DialogResult = DialogResult.OK
        End If

    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        ' Run executes on the worker thread, so the dialog keeps painting while installers run.
        Run()
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        Try
            ' While the current installer is still running and the bar is already full, the bar
            ' restarts from zero so it keeps moving.
            If IsNothing(myProcess) = False AndAlso myProcess.Threads(0).ThreadState = ThreadState.Running Then
                If ProgressBar1.Value >= ProgressBar1.Maximum Then
                    counter = 0
                    ProgressBar1.Value = 0
                End If
            End If
        Catch ex As InvalidOperationException
            ' The process has exited or has not started yet, so there is nothing to reset.
        End Try
        ' Maximum is set before Value so that a step with a larger max, such as 900 after 300, can
        ' take values above the old limit.
        ProgressBar1.Maximum = max
        ProgressBar1.Value = e.ProgressPercentage

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after Run returns or fails.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ProgressBar1.Value = ProgressBar1.Maximum
        ' Setting DialogResult on a modal form closes it. The result is OK only when Run finished
        ' without an exception.
        Me.DialogResult = If(e.Error Is Nothing, DialogResult.OK, DialogResult.Cancel)
    End Sub

    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Try
            ' The current process object is closed only when the user answers Yes. Any exception
            ' here ends the application at once through End.
            Dim res As MsgBoxResult = MsgBox("Are you sure want to exit setup ?", MsgBoxStyle.YesNo)
            If res = MsgBoxResult.Yes Then
                If IsNothing(myProcess) = False Then
                    myProcess.Close()
                End If
            End If
        Catch ex As Exception
            End
        End Try

    End Sub

    Private Sub btn_next_Click(sender As Object, e As EventArgs) Handles btn_next.Click

    End Sub
End Class
