' 008 started on a machine where the backup service was never installed, as a separate program
' (its No ends the whole program): the question is answered with the keyboard through xdotool.
Public Class InstallNowTests

    Private Shared Sub Keys(ParamArray keys As String())
        Process.Start("xdotool", "search --sync --onlyvisible --name ""^MaxSolution Backup Devices$"" windowfocus --sync key " & String.Join(" ", keys)).WaitForExit(30000)
    End Sub

    <Fact>
    Public Sub Yes_runs_the_service_installer_from_the_program_folder_and_No_ends_the_program()
        Dim bin = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)
        Dim log = Path.Combine(bin, "Backuplog.txt")
        File.Delete(log)
        Dim root = New DirectoryInfo(bin)
        While Not File.Exists(Path.Combine(root.FullName, "suite.slnx"))
            root = root.Parent
        End While
        Dim psi As New ProcessStartInfo("mono", """MaxSolution Backup Devices.exe""") With {.UseShellExecute = False, .WorkingDirectory = bin}
        psi.EnvironmentVariables("PATH") = Path.Combine(root.FullName, "stubs", "MsiExec", "bin", "Debug", "net48") & ":" & psi.EnvironmentVariables("PATH")
        Using p = Process.Start(psi)
            ' A key sent while the box is still being drawn may be lost: each is sent again until it works.
            Dim until = Now.AddSeconds(120)
            While Not File.Exists(log) AndAlso Now < until
                Keys("Return")
                Threading.Thread.Sleep(3000)
            End While
            While Not p.WaitForExit(3000) AndAlso Now < until
                Keys("Tab", "space")
            End While
            Assert.True(p.HasExited)
            Assert.Equal(0, p.ExitCode)
        End Using
        Dim asked = File.ReadAllText(log)
        Assert.Contains("Action /i: package " & bin & "\MaxAutoBackup.msi", asked)
        Assert.Contains("Property ADDLOCAL=ALL", asked)
        Assert.Contains("exit code 1619", asked)
    End Sub
End Class
