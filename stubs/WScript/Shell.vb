' Stand-in for the WScript.Shell COM object (Windows Script Host), which Mono does not have.
' CreateObject("WScript.Shell") finds this class by its ProgId. Only the members the setup wizard
' calls are here: CreateShortcut, and on the shortcut TargetPath, WindowStyle and Save. Save writes
' the shortcut as a small text file at the .lnk path, so the shortcut exists and can be read.
<ProgId("WScript.Shell")>
Public Class Shell
    Public Function CreateShortcut(ByVal PathLink As String) As WshShortcut
        Return New WshShortcut(PathLink)
    End Function
End Class

Public Class WshShortcut
    Public Sub New(ByVal PathLink As String)
        FullName = PathLink
    End Sub

    Public ReadOnly Property FullName As String
    Public Property TargetPath As String = ""
    Public Property WindowStyle As Integer = 1

    Public Sub Save()
        File.WriteAllText(FullName,
            "[Shortcut]" & Environment.NewLine &
            "TargetPath=" & TargetPath & Environment.NewLine &
            "WindowStyle=" & WindowStyle & Environment.NewLine)
    End Sub
End Class
