Imports System.IO
Imports Microsoft.Win32
''' <summary>
''' The service's shared state: its event-log writer (a service shows no dialogs) and the list of
''' backup jobs that 008 saved under HKLM\SOFTWARE\MaxAutoBackup.
''' </summary>
Public Module code
    Public log As New RenriMex.MaxEvents("Max BackUp Service")
    Public dst_details As New List(Of DeviceInfo.Max_BackUp_Device_Info)

    Sub msgbox(ByVal Prompt As String, ByVal tp As EventLogEntryType)
        log.Message(Prompt, tp)
    End Sub

    ''' <summary>
    ''' Rebuilds dst_details from each job's "data" XML. Called on every tick, so it never throws:
    ''' a job that cannot be read is logged and left out, and on a failure the old list stays.
    ''' </summary>
    Sub load_connection_file()
        Try
            Dim list As New List(Of DeviceInfo.Max_BackUp_Device_Info)
            Dim serializer As New Xml.Serialization.XmlSerializer(GetType(DeviceInfo.Max_BackUp_Device_Info))
            Using devicesKey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\MaxAutoBackup")
                If devicesKey IsNot Nothing Then
                    For Each name As String In devicesKey.GetSubKeyNames
                        Try
                            Using rk As RegistryKey = devicesKey.OpenSubKey(name)
                                Using reader As New StringReader(CStr(rk.GetValue("data")))
                                    list.Add(serializer.Deserialize(reader))
                                End Using
                            End Using
                        Catch ex As Exception
                            msgbox("Load job " & name & ":" & ex.Message, EventLogEntryType.Error)
                        End Try
                    Next
                End If
            End Using
            dst_details = list
        Catch ex As Exception
            msgbox("Load jobs:" & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub
End Module
