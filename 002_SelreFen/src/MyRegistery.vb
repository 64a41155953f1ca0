' Keeps named database connection profiles as subkeys under a Connections key in
' HKEY_LOCAL_MACHINE, below a product key named by MainName, and hands them to the rest of the
' program as SolviLorConnection values. The constructor sets MainName and picks the 32- or 64-bit
' branch once. Each connection method then calls Get_Connection_Registery_Key, which creates
' missing keys, checks for AIT and Grapes keys to hand to Rename_Old, and returns the writable
' Connections key. Add and update write one registry value per field and store the password
' through MySecurity.Crypt, while listing reads values back through MySecurity.DeCrypt.
' Get_Connection builds on the list and returns the sole match or asks the user through a dialog.
Imports System.Collections.Generic
Imports System.Security.Permissions

''' <summary>
''' Callers of this class must hold unrestricted RegistryPermission under code access security,
''' since the connection methods read and write HKEY_LOCAL_MACHINE.
''' </summary>
<RegistryPermissionAttribute(SecurityAction.Demand, Unrestricted:=True)>
Public Class MyRegistery
    ''' <summary>
    ''' One stored connection: Connection_Name is the subkey name and the other fields mirror its
    ''' values. Password is in decrypted form when read back by Get_All_Connections, and Report_Path
    ''' is left Nothing when no report_path value exists.
    ''' </summary>
    Public Structure SolviLorConnection
        Public Connection_Name As String
        Public Server_Name As String
        Public Database_Name As String
        Public User As String
        Public Password As String
        Public Version As String
        Public License_Type As String
        Public App_Path As String
        Public Report_Path As String
    End Structure
    ''' <summary>
    ''' Chooses the registry root: _64 places the product key under SOFTWARE\WOW6432Node, _32
    ''' directly under SOFTWARE.
    ''' </summary>
    Public Enum OsBit
        _64
        _32
    End Enum
    ''' <summary>
    ''' Names the product key; every key path is rebuilt from it on each call, so changing MainName
    ''' redirects all later reads and writes.
    ''' </summary>
    Private _MainName As String
    ''' <summary>
    ''' Fixed in the constructor; Get_Connection_Registery_Key switches on it and returns Nothing
    ''' for any value outside the two enum members.
    ''' </summary>
    Private Windows_Bit As OsBit
    ''' <summary>
    ''' Removes one connection subkey with no Try block, so RegistryKey.DeleteSubKey exceptions
    ''' reach the caller, for instance when the name does not exist or the subkey has children of
    ''' its own.
    ''' </summary>
    Sub Delete_Connections(ByVal Connection_Name As String)
        Dim reg_key As Microsoft.Win32.RegistryKey = Get_Connection_Registery_Key()
        reg_key.DeleteSubKey(Connection_Name)
    End Sub
    Public Property MainName() As String
        Get
            Return _MainName
        End Get
        Set(ByVal value As String)
            _MainName = value
        End Set
    End Property
    Sub Delete_All_Connections()

    End Sub

    Public Shared Function IsOS64Bit() As Boolean
        If IntPtr.Size = 8 OrElse IntPtr.Size = 4 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Any exception from the check is shown to the user and answered with OsBit._64, which makes
    ''' the WOW6432Node location the fallback.
    ''' </summary>
    Public Function GetOS() As OsBit
        Try
            If IsOS64Bit() = True Then
                Return OsBit._64
            Else
                Return OsBit._32
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return OsBit._64
        End Try
    End Function
    ''' <summary>
    ''' Sets MainName before GetOS so the object is ready for the key methods as soon as it is
    ''' built; callers may still reassign MainName afterwards.
    ''' </summary>
    Public Sub New()
        MainName = "SolviLor"
        Windows_Bit = GetOS()
    End Sub

    ''' <summary>
    ''' Hands the found key, its old name, MainName and a license type to
    ''' RegistryUtilities.RenameSubKey. Any exception is swallowed, so a failure here never stops
    ''' Get_Connection_Registery_Key from going on to return the Connections key.
    ''' </summary>
    Public Sub Rename_Old(ByVal reg_key As Microsoft.Win32.RegistryKey, ByVal old_name As String, ByVal license_type As String)
        Try
            Dim reg As New RenameRegistryKey.RegistryUtilities
            reg.RenameSubKey(reg_key, old_name, MainName, license_type)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Returns a writable handle to the MainName\Connections key, creating MainName and Connections
    ''' when absent, so callers can enumerate, create and write without existence checks. On an
    ''' exception outside the inner Try blocks the message is shown and the function returns
    ''' Nothing, so the callers' next member access on the key throws inside their own Try blocks.
    ''' </summary>
    Public Function Get_Connection_Registery_Key() As Microsoft.Win32.RegistryKey
        Try
            ' check if exists HKEY_LOCAL_MACHINE\Software\SolviLor else create it
            Select Case Windows_Bit
                Case OsBit._32
                    ' Opening SOFTWARE writable needs write access to HKEY_LOCAL_MACHINE; without
                    ' it OpenSubKey throws and the outer Catch reports it.
                    Dim reg_key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
                    If IsNothing(reg_key.OpenSubKey(MainName)) Then reg_key.CreateSubKey(MainName)

                    ' Each name check sits in its own Try, so a failure on AIT still lets the
                    ' Grapes check run; AIT is passed with license type RETA and Grapes with REST.
                    Try
                        reg_key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
                        If Not IsNothing(reg_key.OpenSubKey("AIT", True)) Then
                            Rename_Old(reg_key, "AIT", "RETA")
                        End If
                    Catch EX As Exception

                    End Try
                    Try
                        reg_key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
                        If Not IsNothing(reg_key.OpenSubKey("Grapes", True)) Then
                            Rename_Old(reg_key, "Grapes", "REST")
                        End If
                    Catch EX As Exception

                    End Try
                    ' Reopened by full path because the earlier handle pointed at SOFTWARE;
                    ' Connections must exist before the final open, which would otherwise return
                    ' Nothing.
                    reg_key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\" + MainName, True)
                    If IsNothing(reg_key.OpenSubKey("Connections")) Then reg_key.CreateSubKey("Connections")

                    reg_key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\" + MainName + "\Connections", True)
                    Return reg_key
                Case OsBit._64
                    Dim reg_key As Microsoft.Win32.RegistryKey
                    ' Same sequence against WOW6432Node, except that the AIT and Grapes checks run
                    ' before the MainName key is ensured.
                    Try
                        reg_key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\WOW6432Node", True)
                        If Not IsNothing(reg_key.OpenSubKey("AIT", True)) Then
                            Rename_Old(reg_key, "AIT", "RETA")
                        End If
                    Catch EX As Exception

                    End Try
                    Try
                        reg_key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\WOW6432Node", True)
                        If Not IsNothing(reg_key.OpenSubKey("Grapes", True)) Then
                            Rename_Old(reg_key, "Grapes", "REST")
                        End If
                    Catch EX As Exception

                    End Try
                    ' CreateSubKey opens WOW6432Node writable, or creates it when absent, unlike
                    ' the OpenSubKey calls in the checks above.
                    reg_key = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\WOW6432Node")
                    If IsNothing(reg_key.OpenSubKey(MainName)) Then reg_key.CreateSubKey(MainName)

                    reg_key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\WOW6432Node\" + MainName, True)
                    If IsNothing(reg_key.OpenSubKey("Connections")) Then reg_key.CreateSubKey("Connections")

                    reg_key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\WOW6432Node\" + MainName + "\Connections", True)
                    Return reg_key
                Case Else
                    Return Nothing
            End Select


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Reads each subkey of Connections into a SolviLorConnection, keeping those whose License_Type
    ''' value equals License_type, or all of them when License_type is Nothing. Example: with
    ''' subkeys A (REST) and B (RETA), passing REST yields only A and passing Nothing yields both.
    ''' </summary>
    Public Function Get_All_Connections(ByVal License_type As String) As List(Of SolviLorConnection)
        Try
            Dim connections As New List(Of SolviLorConnection)
            Dim reg_key As Microsoft.Win32.RegistryKey = Get_Connection_Registery_Key()
            Dim subkey_value As SolviLorConnection

            For Each name As String In reg_key.GetSubKeyNames()
                Dim k = reg_key.OpenSubKey(name)

                subkey_value = New SolviLorConnection
                ' License_Type is read before the filter for every subkey, so a subkey lacking it
                ' makes ToString throw; the whole call then ends in the Catch and returns Nothing
                ' rather than a partial list.
                Dim license_str As String = k.GetValue("License_Type").ToString()
                If IsNothing(License_type) = True Or license_str = License_type Then
                    subkey_value.Connection_Name = name
                    subkey_value.Database_Name = k.GetValue("Database_Name").ToString()
                    subkey_value.Server_Name = k.GetValue("Server_Name").ToString()
                    subkey_value.User = k.GetValue("User").ToString()
                    subkey_value.Password = MySecurity.DeCrypt(k.GetValue("Password").ToString())
                    subkey_value.Version = k.GetValue("Version").ToString()
                    subkey_value.License_Type = k.GetValue("License_Type").ToString()
                    ' A missing app_path falls back to the process's current directory, while a
                    ' missing report_path leaves Report_Path as Nothing.
                    If IsNothing(k.GetValue("app_path")) = False Then
                        subkey_value.App_Path = k.GetValue("app_path").ToString()
                    Else
                        subkey_value.App_Path = Environment.CurrentDirectory
                    End If
                    If IsNothing(k.GetValue("report_path")) = False Then subkey_value.Report_Path = k.GetValue("report_path").ToString()
                    connections.Add(subkey_value)
                End If
            Next
            Return connections
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    Public Function Update_Connection(ByVal Connection_Name As String, ByVal Server_Name As String, ByVal Database_Name As String, ByVal User As String, ByVal Password As String, ByVal [Version] As String, ByVal app_path As String, ByVal License_Type As String) As SolviLorConnection
        ' The call without report_path keeps the stored report path.
        Return Update_Connection(Connection_Name, Server_Name, Database_Name, User, Password, [Version], app_path, Nothing, License_Type)
    End Function
    ''' <summary>
    ''' Rewrites the values of an existing connection only. When no subkey has an equal name nothing
    ''' is written, and Return Nothing yields a SolviLorConnection with every field Nothing, since
    ''' it is a structure.
    ''' </summary>
    Public Function Update_Connection(ByVal Connection_Name As String, ByVal Server_Name As String, ByVal Database_Name As String, ByVal User As String, ByVal Password As String, ByVal [Version] As String, ByVal app_path As String, ByVal report_path As String, ByVal License_Type As String) As SolviLorConnection
        Try

            Dim reg_key As Microsoft.Win32.RegistryKey = Get_Connection_Registery_Key()
            If Array.FindIndex(reg_key.GetSubKeyNames(), Function(x) x = Connection_Name) <> -1 Then
                reg_key.OpenSubKey(Connection_Name, True).SetValue("Server_Name", Server_Name)
                reg_key.OpenSubKey(Connection_Name, True).SetValue("Database_Name", Database_Name)
                reg_key.OpenSubKey(Connection_Name, True).SetValue("User", User)
                reg_key.OpenSubKey(Connection_Name, True).SetValue("Password", MySecurity.Crypt(Password))
                ' A failure writing Version is ignored, so the License_Type, app_path and
                ' report_path values after it are still written.
                Try
                    reg_key.OpenSubKey(Connection_Name, True).SetValue("Version", [Version])
                Catch ex As Exception

                End Try
                reg_key.OpenSubKey(Connection_Name, True).SetValue("License_Type", License_Type)
                reg_key.OpenSubKey(Connection_Name, True).SetValue("app_path", app_path)
                ' A Nothing report_path leaves any stored report_path untouched, yet the returned
                ' value's Report_Path is Nothing in that case.
                If Not IsNothing(report_path) Then reg_key.OpenSubKey(Connection_Name, True).SetValue("report_path", report_path)
                Dim connection As New SolviLorConnection
                connection.Connection_Name = Connection_Name
                connection.Server_Name = Server_Name
                connection.Database_Name = Database_Name
                connection.User = User
                ' The returned Password is the plain argument, not the encrypted text that was
                ' stored.
                connection.Password = Password
                connection.Version = [Version]
                connection.License_Type = License_Type
                connection.App_Path = app_path
                connection.Report_Path = report_path
                Return connection
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Returns the first free name from PrisaVex1 to PrisaVex1000. If PrisaVex1 and PrisaVex2
    ''' exist, it returns PrisaVex3. It returns Nothing once all 1000 are taken.
    ''' </summary>
    Public Function Generate_Name() As String
        Try
            Dim reg_key As Microsoft.Win32.RegistryKey = Get_Connection_Registery_Key()

            ' GetSubKeyNames is read afresh on every pass, so each candidate is checked against
            ' the current registry contents.
            For i = 1 To 1000
                Dim Connection_Name As String
                Connection_Name = "PrisaVex" & i
                If Array.FindIndex(reg_key.GetSubKeyNames(), Function(x) x = Connection_Name) = -1 Then
                    Return Connection_Name
                End If
            Next
            Return Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Omitting report_path forwards Nothing, so no report_path value is written for the new
    ''' connection.
    ''' </summary>
    Public Function Add_New_Connection(ByVal Connection_Name As String, ByVal Server_Name As String, ByVal Database_Name As String, ByVal User As String, ByVal Password As String, ByVal [Version] As String, ByVal License_Type As String, ByVal app_path As String, Optional ByVal AutoRename As Boolean = False) As SolviLorConnection
        Return Add_New_Connection(Connection_Name, Server_Name, Database_Name, User, Password, [Version], License_Type, app_path, Nothing, AutoRename)
    End Function
    ''' <summary>
    ''' Creates the subkey and writes each field through its own writable OpenSubKey handle, storing
    ''' Password through MySecurity.Crypt.
    ''' </summary>
    Public Function Add_New_Connection(ByVal Connection_Name As String, ByVal Server_Name As String, ByVal Database_Name As String, ByVal User As String, ByVal Password As String, ByVal [Version] As String, ByVal License_Type As String, ByVal app_path As String, ByVal report_path As String, ByVal AutoRename As Boolean) As SolviLorConnection
        Try
            Dim reg_key As Microsoft.Win32.RegistryKey = Get_Connection_Registery_Key()
            If Array.FindIndex(reg_key.GetSubKeyNames(), Function(x) x = Connection_Name) = -1 Then
                reg_key.CreateSubKey(Connection_Name)
                reg_key.OpenSubKey(Connection_Name, True).SetValue("Server_Name", Server_Name)
                reg_key.OpenSubKey(Connection_Name, True).SetValue("Database_Name", Database_Name)
                reg_key.OpenSubKey(Connection_Name, True).SetValue("User", User)
                reg_key.OpenSubKey(Connection_Name, True).SetValue("Password", MySecurity.Crypt(Password))
                reg_key.OpenSubKey(Connection_Name, True).SetValue("Version", [Version])
                reg_key.OpenSubKey(Connection_Name, True).SetValue("License_Type", License_Type)
                reg_key.OpenSubKey(Connection_Name, True).SetValue("app_path", app_path)
                If Not IsNothing(report_path) Then reg_key.OpenSubKey(Connection_Name, True).SetValue("report_path", report_path)
                Dim connection As New SolviLorConnection
                connection.Connection_Name = Connection_Name
                connection.Server_Name = Server_Name
                connection.Database_Name = Database_Name
                connection.User = User
                connection.Password = Password
                connection.Version = [Version]
                connection.License_Type = License_Type
                connection.App_Path = app_path
                connection.Report_Path = report_path
                Return connection
            Else
                ' With AutoRename the call recurses with the name from Generate_Name. Example:
                ' Main and PrisaVex1 exist, so adding Main again creates PrisaVex2. Without
                ' AutoRename the user is told and a structure with all fields Nothing is returned.
                If AutoRename Then

                    Connection_Name = Generate_Name()
                    Return Add_New_Connection(Connection_Name, Server_Name, Database_Name, User, Password, [Version], License_Type, app_path, report_path, AutoRename)
                Else
                    MsgBox("already used same connection name,please change new connection name!")
                    Return Nothing
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns the only matching connection directly; with zero or several matches it opens
    ''' frm_choose_connection, passing License_Type, and returns its connection on OK, otherwise an
    ''' all-Nothing structure. Allow_Edit False hides the add, edit and remove check boxes.
    ''' </summary>
    Public Function Get_Connection(Optional ByVal Allow_Edit As Boolean = True, Optional ByVal License_Type As String = Nothing) As SolviLorConnection
        Try
            Dim allconnections As List(Of SolviLorConnection) = Get_All_Connections(License_Type)
            Select Case allconnections.Count
                Case 1
                    Return allconnections(0)
                Case Else
                    Dim frmconn As New frm_choose_connection
                    frmconn.SelectedLicenseTypes = License_Type
                    frmconn.chk_add.Visible = Allow_Edit
                    frmconn.chk_edit.Visible = Allow_Edit
                    frmconn.chk_remove.Visible = Allow_Edit
                    If frmconn.ShowDialog() = DialogResult.OK Then
                        Return frmconn.connection
                    Else
                        Return Nothing
                    End If
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
End Class
