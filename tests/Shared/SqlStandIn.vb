' Test helper (linked into test projects): starts the SQL Server stand-in (stubs/SqlServer) on a
' free loopback port with a temporary data folder and the SQL Browser off, and stops it on Dispose.
'   Using sql As New SqlStandIn()
'     Dim cn As New SqlClient.SqlConnection("Data Source=" & sql.Server & ";Initial Catalog=master;User Id=sa;Password=x;")

Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

Public Class SqlStandIn
  Implements IDisposable

  Public ReadOnly Property Port As Integer
  Public ReadOnly Property DataDir As String
  Private ReadOnly Proc As Process

  ' the server name a connection string or a connection profile uses
  Public ReadOnly Property Server As String
    Get
      Return "127.0.0.1," & Port
    End Get
  End Property

  Public Function ConnectionString(Optional database As String = "master") As String
    Return "Data Source=" & Server & ";Initial Catalog=" & database & ";User Id=sa;Password=sa;"
  End Function

  Public Sub New()
    Dim dll = Path.Combine(RepoRoot(), "stubs", "SqlServer", "bin", "Debug", "net10.0", "SqlServer.dll")
    If Not File.Exists(dll) Then Throw New FileNotFoundException("Build stubs/SqlServer first (dotnet build suite.slnx).", dll)
    Dim l As New TcpListener(IPAddress.Loopback, 0)
    l.Start()
    _Port = CType(l.LocalEndpoint, IPEndPoint).Port
    l.Stop()
    _DataDir = Path.Combine(Path.GetTempPath(), "sqlstandin-" & Guid.NewGuid().ToString("N"))
    Directory.CreateDirectory(DataDir)
    Dim psi As New ProcessStartInfo("dotnet", """" & dll & """ --port " & Port & " --data """ & DataDir & """ --browser-port 0") With {
      .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True, .CreateNoWindow = True}
    Proc = Process.Start(psi)
    Proc.StandardOutput.ReadLineAsync()
    Proc.StandardError.ReadToEndAsync()
    Dim deadline = DateTime.Now.AddSeconds(30)
    Do
      Try
        Using c As New TcpClient()
          c.Connect(IPAddress.Loopback, Port)
          Exit Do
        End Using
      Catch ex As SocketException
        If Proc.HasExited OrElse DateTime.Now > deadline Then Throw New InvalidOperationException("The SQL Server stand-in did not start.", ex)
        Threading.Thread.Sleep(100)
      End Try
    Loop
  End Sub

  Private Shared Function RepoRoot() As String
    Dim d = New DirectoryInfo(Path.GetDirectoryName(GetType(SqlStandIn).Assembly.Location))
    While d IsNot Nothing AndAlso Not File.Exists(Path.Combine(d.FullName, "suite.slnx"))
      d = d.Parent
    End While
    If d Is Nothing Then Throw New DirectoryNotFoundException("suite.slnx not found above the test assembly.")
    Return d.FullName
  End Function

  Public Sub Dispose() Implements IDisposable.Dispose
    Try
      If Not Proc.HasExited Then Proc.Kill() : Proc.WaitForExit(5000)
    Catch
    End Try
    Try
      Directory.Delete(DataDir, True)
    Catch
    End Try
  End Sub
End Class
