' STAND-IN for the Windows service manager: System.ServiceProcess.ServiceController and
' ServiceControllerStatus, with only the members the suite calls. Mono's own ServiceController
' throws NotImplementedException. Here a "service" is a program run under mono-service with the
' lock file /tmp/<ServiceName>.lock (mono-service writes its process id there and removes it on exit):
'   running   = that lock file names a live mono-service process; paused = Pause() was sent to it
'   installed = it has been seen running once: its command line and folder are then kept in
'               /tmp/<ServiceName>.service, so that Start() can run it again after a stop
'   Start = run that command line again (detached), Stop = SIGTERM, Pause = SIGUSR1, Continue = SIGUSR2.
Namespace Global.System.ServiceProcess

    Public Enum ServiceControllerStatus
        Stopped = 1
        StartPending = 2
        StopPending = 3
        Running = 4
        ContinuePending = 5
        PausePending = 6
        Paused = 7
    End Enum

    Public Class ServiceController
        Private Const Folder As String = "/tmp"
        Private _status As ServiceControllerStatus = ServiceControllerStatus.Stopped
        Private _pid As Integer

        Public Property ServiceName As String

        Public ReadOnly Property DisplayName As String
            Get
                Return ServiceName
            End Get
        End Property

        Public ReadOnly Property Status As ServiceControllerStatus
            Get
                Return _status
            End Get
        End Property

        Public Sub New()
        End Sub

        Public Sub New(name As String)
            ServiceName = name
            Refresh()
        End Sub

        ''' <summary>Every service known here: each running mono-service with a lock file in /tmp is
        ''' recorded on first sight; each recorded one is listed with its status.</summary>
        Public Shared Function GetServices() As ServiceController()
            For Each lock As String In Directory.GetFiles(Folder, "*.lock")
                Dim name As String = Path.GetFileNameWithoutExtension(lock)
                Dim pid As Integer = LivePid(name)
                If pid > 0 AndAlso Not File.Exists(RecordFile(name)) Then
                    Dim args As String() = File.ReadAllText("/proc/" & pid & "/cmdline").TrimEnd(ChrW(0)).Split(ChrW(0))
                    Dim cwd As String = Run("readlink", "/proc/" & pid & "/cwd").Trim()
                    File.WriteAllLines(RecordFile(name), {cwd}.Concat(args))
                End If
            Next
            Return Directory.GetFiles(Folder, "*.service").Select(Function(f) New ServiceController(Path.GetFileNameWithoutExtension(f))).ToArray()
        End Function

        Public Sub Refresh()
            _pid = LivePid(ServiceName)
            If _pid = 0 Then
                File.Delete(PausedFile(ServiceName))
                _status = ServiceControllerStatus.Stopped
            ElseIf File.Exists(PausedFile(ServiceName)) Then
                _status = ServiceControllerStatus.Paused
            Else
                _status = ServiceControllerStatus.Running
            End If
        End Sub

        Public Sub Start()
            Refresh()
            If _status <> ServiceControllerStatus.Stopped Then Throw New InvalidOperationException("Service " & ServiceName & " is already running.")
            If Not File.Exists(RecordFile(ServiceName)) Then Throw New InvalidOperationException("Service " & ServiceName & " was not found on this computer.")
            Dim lines As String() = File.ReadAllLines(RecordFile(ServiceName))
            Dim p As New Process
            p.StartInfo.FileName = "setsid"
            p.StartInfo.Arguments = String.Join(" ", lines.Skip(1).Select(Function(a) """" & a.Replace("""", "\""") & """"))
            p.StartInfo.WorkingDirectory = lines(0)
            p.StartInfo.UseShellExecute = False
            p.Start()
            _status = ServiceControllerStatus.StartPending
        End Sub

        Public Sub [Stop]()
            Signal("TERM")
            _status = ServiceControllerStatus.StopPending
        End Sub

        Public Sub Pause()
            Signal("USR1")
            File.WriteAllText(PausedFile(ServiceName), _pid.ToString())
            _status = ServiceControllerStatus.Paused
        End Sub

        Public Sub [Continue]()
            Signal("USR2")
            File.Delete(PausedFile(ServiceName))
            _status = ServiceControllerStatus.Running
        End Sub

        Public Sub WaitForStatus(desiredStatus As ServiceControllerStatus)
            WaitForStatus(desiredStatus, TimeSpan.MaxValue)
        End Sub

        Public Sub WaitForStatus(desiredStatus As ServiceControllerStatus, timeout As TimeSpan)
            Dim watch As Stopwatch = Stopwatch.StartNew()
            Refresh()
            While _status <> desiredStatus
                If watch.Elapsed > timeout Then Throw New TimeoutException("Time out has expired and the operation has not been completed.")
                Threading.Thread.Sleep(250)
                Refresh()
            End While
        End Sub

        Private Sub Signal(name As String)
            Refresh()
            If _pid = 0 Then Throw New InvalidOperationException("Cannot control " & ServiceName & ": the service is not running.")
            Run("kill", "-" & name & " " & _pid)
        End Sub

        ''' <summary>The process id in the service's lock file when that process is a live
        ''' mono-service, else 0.</summary>
        Private Shared Function LivePid(name As String) As Integer
            Try
                Dim pid As Integer = Integer.Parse(File.ReadAllText(Path.Combine(Folder, name & ".lock")).Trim())
                Return If(File.ReadAllText("/proc/" & pid & "/cmdline").Contains("mono-service"), pid, 0)
            Catch ex As Exception
                Return 0
            End Try
        End Function

        Private Shared Function RecordFile(name As String) As String
            Return Path.Combine(Folder, name & ".service")
        End Function

        Private Shared Function PausedFile(name As String) As String
            Return Path.Combine(Folder, name & ".paused")
        End Function

        Private Shared Function Run(file As String, args As String) As String
            Dim p As New Process
            p.StartInfo.FileName = file
            p.StartInfo.Arguments = args
            p.StartInfo.UseShellExecute = False
            p.StartInfo.RedirectStandardOutput = True
            p.Start()
            Dim output As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return output
        End Function
    End Class

End Namespace
