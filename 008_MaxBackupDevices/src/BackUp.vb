' A Windows Forms window that keeps a list of backup device entries under
' HKLM\SOFTWARE\MaxAutoBackup and controls the Windows service named by service_name. On load it
' keeps offering an MSI install until the service exists, then Read_Registery fills
' dst_device_list from registry subkeys and binds it to lst_devices. The add and edit dialogs pass
' their values to Update_Device, which stores an XML-serialized Max_BackUp_Device_Info in the
' row's data column, and Save then writes every row back to the registry. Deleting removes both
' the registry subkey and the row. A timer copies the service status into servicestatus, which the
' status drop-down reads to enable or disable the start, pause and stop items.
Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports System.Security.Permissions
Imports System.IO
Imports System.Data
Imports System.ServiceProcess
Imports DeviceInfo
Imports code
''' <summary>
''' The demand covers registry access for the whole class, whose methods open, create and delete
''' keys under HKEY_LOCAL_MACHINE.
''' </summary>
<RegistryPermissionAttribute(SecurityAction.Demand, Unrestricted:=True)> _
Public Class BackUp
    ''' <summary>
    ''' Result type of GetOS.
    ''' </summary>
    Public Enum OsBit
        _64
        _32
    End Enum
    ''' <summary>
    ''' Matched against ServiceController.ServiceName in Service_Installed, the timer and the start,
    ''' pause and stop handlers; the service_name property can replace it.
    ''' </summary>
    Dim _service_name As String = "MaxAutoBackup"
    Private Windows_Bit As OsBit
    ''' <summary>
    ''' Subkey of HKLM\SOFTWARE holding one child key per device, each with name, data and
    ''' lastbackup values.
    ''' </summary>
    Dim key_name As String = "MaxAutoBackup"
    ''' <summary>
    ''' Holds one table of name, data (serialized XML) and lastbackup columns; it is Nothing until
    ''' Read_Registery builds it, and Update_Device, Save and the delete button all depend on it.
    ''' </summary>
    Dim dst_device_list As DataSet
    Dim counter As Integer = 0
    Dim max As Integer
    Property service_name As String
        Get
            Return _service_name
        End Get
        Set(value As String)
            _service_name = value
        End Set
    End Property
    Public Shared Function IsOS64Bit() As Boolean
        If IntPtr.Size = 8 OrElse (IntPtr.Size = 4) Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' If an exception is caught, no Return runs, so the function yields the enum's default value
    ''' 0, which is _64.
    ''' </summary>
    Public Function GetOS() As OsBit
        Try
            If IsOS64Bit() Then
                Return OsBit._64
            Else
                Return OsBit._32
            End If
        Catch ex As Exception
            Log.Message(ex.Message, EventLogEntryType.Error)
            MsgBox(ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Scans every installed service and returns True at the first whose ServiceName (not
    ''' DisplayName) equals service_name.
    ''' </summary>
    Public Function Service_Installed() As Boolean

        For Each service As System.ServiceProcess.ServiceController In ServiceController.GetServices
            If service.ServiceName = service_name Then
                Return True
            End If
            Dim str As String = service.DisplayName
        Next

        Return False
    End Function


    ''' <summary>
    ''' Reports whether HKLM\SOFTWARE\&lt;key_name&gt; has a direct child key with this name; the
    ''' parent key must already exist, which Save ensures before it calls here.
    ''' </summary>
    Public Function check_key(ByVal name As String) As Boolean
        Dim hklm As RegistryKey = Registry.LocalMachine
        Dim rk As RegistryKey = hklm.OpenSubKey("SOFTWARE", True)
        Dim devicesKey As RegistryKey = rk.OpenSubKey(key_name, True)
        For Each str As String In devicesKey.GetSubKeyNames
            If str = name Then
                Return True
            End If

        Next
        Return False
    End Function
    ''' <summary>
    ''' Writes each row of the table into its own subkey, creating the device key and any missing
    ''' row subkey first; values of existing subkeys are overwritten, and no subkey is removed here.
    ''' </summary>
    Private Sub Save()
        Dim hklm As RegistryKey = Registry.LocalMachine
        Dim rk As RegistryKey = hklm.OpenSubKey("SOFTWARE", True)
        Dim devicesKey As RegistryKey = rk.OpenSubKey(key_name, True)
        If IsNothing(devicesKey) Then
            devicesKey = rk.CreateSubKey(key_name)
        End If

        For Each row As DataRow In dst_device_list.Tables(0).Rows
            If Not check_key(row("name")) Then
                devicesKey.CreateSubKey(row("name"))
            End If
            devicesKey.OpenSubKey(row("name"), True).SetValue("name", row("name"))
            devicesKey.OpenSubKey(row("name"), True).SetValue("data", row("data"))
            ' Rows added by Update_Device for a new device have no lastbackup (DBNull), so the
            ' current time is written in that case.
            If Not IsDate(row("lastbackup")) Then
                devicesKey.OpenSubKey(row("name"), True).SetValue("lastbackup", Now)
            Else
                devicesKey.OpenSubKey(row("name"), True).SetValue("lastbackup", row("lastbackup"))
            End If

        Next

    End Sub
    ''' <summary>
    ''' Repeats until the service is found: No ends the application through End, while Yes runs the
    ''' installer, waits for it and checks again, so a failed install simply asks again.
    ''' </summary>
    Private Sub BackUp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        While True
            If Service_Installed() Then
                Read_Registery()
                Exit While
            Else
                Dim result As MsgBoxResult = MsgBox("Auto backup service not Install on that pc ,Do you want to install now ?", MsgBoxStyle.YesNo)
                If result = MsgBoxResult.Yes Then
                    Install_Service()
                Else
                    End
                End If
            End If
        End While

    End Sub
    ''' <summary>
    ''' Rebuilds dst_device_list from scratch, discarding any rows not yet saved; an exception is
    ''' logged and shown, which can leave the table only partly filled.
    ''' </summary>
    Public Sub Read_Registery()
        Try
            dst_device_list = New DataSet()
            dst_device_list.Tables.Add("list")
            dst_device_list.Tables(0).Columns.Add("name", GetType(String))
            dst_device_list.Tables(0).Columns.Add("data", GetType(String))
            dst_device_list.Tables(0).Columns.Add("lastbackup", GetType(Date))
            dst_device_list.AcceptChanges()
            Dim hklm As RegistryKey = Registry.LocalMachine


            Dim rk As RegistryKey
            ' On the first pass a missing key is created, and the loop repeats so the next pass
            ' finds it and exits with rk still open for writing.
            While True
2:              rk = hklm.OpenSubKey("SOFTWARE", True)
                If IsNothing(rk.OpenSubKey(key_name)) Then
                    rk.CreateSubKey(key_name)
                Else

                    Exit While
                End If

            End While

            Dim devicesKey As RegistryKey = rk.OpenSubKey(key_name, True)

            ' Each child key becomes one row; the row's name comes from the stored name value, not
            ' from the subkey's own name.
            For Each str As String In devicesKey.GetSubKeyNames

                Dim row As DataRow = dst_device_list.Tables(0).Rows.Add()
                row("name") = devicesKey.OpenSubKey(str).GetValue("name")
                row("data") = devicesKey.OpenSubKey(str).GetValue("data")
                Dim temp As Object = devicesKey.OpenSubKey(str).GetValue("lastbackup")
                ' A missing or non-date lastbackup becomes Now in memory only; nothing is written
                ' back here.
                If IsDate(temp) Then
                    row("lastbackup") = temp
                Else
                    row("lastbackup") = Now
                End If

                ' The binding is set again for every row, so with no device subkeys lst_devices is
                ' never bound.
                lst_devices.DataSource = dst_device_list.Tables(0)
                lst_devices.DisplayMember = "name"
                lst_devices.ValueMember = "data"

            Next
        Catch ex As Exception
            Log.Message(ex.Message, EventLogEntryType.Error)
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Finds the row by database name, which also serves as the device name; quotes are doubled, so
    ''' O'Brien becomes the filter name='O''Brien'. This changes memory only, and callers run Save
    ''' afterwards.
    ''' </summary>
    Public Sub Update_Device(ByVal server As String, ByVal database As String, ByVal user As String, ByVal password As String, ByVal path As String, ByVal timing As List(Of String), ByVal company_name As String, ByVal System_type_id As Integer, ByVal file_count As Integer)
        Dim rows() As DataRow = dst_device_list.Tables(0).Select("name='" & Replace(database, "'", "''") & "'")
        Dim device As New Max_BackUp_Device_Info
        device.Timeing = timing
        device.BackUp_Path = path
        device.Compnay_Name = company_name
        device.DataBase = database
        device.Device_Name = database
        device.Login_Password = password
        device.Login_User = user
        device.Server = server
        device.Max_File_Count = file_count
        device.System_Type_ID = System_type_id
        ' Only an existing device gets LastBackup set to Now. A new row gets name and data but no
        ' lastbackup, which Save later fills with the save time.
        If rows.Length > 0 Then
            device.LastBackup = Now
            rows(0).Item("data") = Serialize(device)
        Else
            dst_device_list.Tables(0).Rows.Add(database, Serialize(device))
        End If
        dst_device_list.AcceptChanges()

        lst_devices.DataSource = dst_device_list.Tables(0)
        lst_devices.DisplayMember = "name"
        lst_devices.ValueMember = "data"
    End Sub

    ''' <summary>
    ''' Adds a device from the dialog. The system type is the combo's SelectedIndex (-1 when nothing
    ''' is chosen), and the file count is the NumericUpDown's Decimal value converted implicitly to
    ''' Integer.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim frm As New frm_add_database
        If frm.ShowDialog() = DialogResult.OK Then
            Dim server As String = frm.cmbServer.Text
            Dim database As String = frm.cmb_database.Text
            Dim user As String = frm.txt_user_id.Text
            Dim password As String = frm.txt_password.Text
            Dim path As String = frm.txt_path.Text
            Dim timing As New List(Of String)
            For Each item As String In frm.lst_timing.Items
                timing.Add(item)
            Next
            Update_Device(server, database, user, password, path, timing, frm.txt_company_name.Text, frm.cmb_system_type_id.SelectedIndex, frm.NumericUpDown1.Value)

            Save()

        End If
    End Sub
    ''' <summary>
    ''' Parses the XML held in the data column. Any failure, including Nothing or malformed text,
    ''' returns a new default Max_BackUp_Device_Info instead of throwing.
    ''' </summary>
    Public Shared Function Deserilaize(ByVal vl As Object) As Max_BackUp_Device_Info
        Try

            Dim deserializer1 As System.Xml.Serialization.XmlSerializer
            deserializer1 = New System.Xml.Serialization.XmlSerializer(GetType(Max_BackUp_Device_Info))
            Dim reader1 As New StringReader(vl)
            Dim device As Max_BackUp_Device_Info
            device = deserializer1.Deserialize(reader1)
            reader1.Close()
            reader1.Dispose()
            Return device
        Catch ex As Exception

            Return New Max_BackUp_Device_Info

        End Try


    End Function
    ''' <summary>
    ''' Produces the XML text stored in the data column and in the registry, which Deserilaize reads
    ''' back.
    ''' </summary>
    Public Function Serialize(ByVal cl As Max_BackUp_Device_Info) As String
        Dim serializer As System.Xml.Serialization.XmlSerializer
        serializer = New System.Xml.Serialization.XmlSerializer(GetType(Max_BackUp_Device_Info))
        Dim writer As New StringWriter()
        serializer.Serialize(writer, cl)
        Dim ret As String = writer.ToString
        writer.Close()
        Return ret
    End Function
    ''' <summary>
    ''' Fills the dialog from the selected row's deserialized data; a stored Max_File_Count of 0, as
    ''' a default object from a failed parse has, is shown as 1. The save is keyed by the dialog's
    ''' database text, so changing it adds a new row and keeps the old one.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click


        If Not IsNothing(lst_devices.SelectedItem) Then


            Dim frm As New frm_add_database
            Dim d As Max_BackUp_Device_Info = Deserilaize(CStr(lst_devices.SelectedItem("data")))
            frm.cmbServer.Text = d.Server
            frm.cmb_database.Text = d.DataBase
            frm.txt_user_id.Text = d.Login_User
            frm.txt_password.Text = d.Login_Password
            frm.txt_path.Text = d.BackUp_Path
            frm.txt_company_name.Text = d.Compnay_Name
            If d.Max_File_Count = 0 Then d.Max_File_Count = 1
            frm.NumericUpDown1.Value = d.Max_File_Count
            frm.cmb_system_type_id.SelectedIndex = d.System_Type_ID
            frm.lst_timing.Items.AddRange(d.Timeing.ToArray)
            If frm.ShowDialog() = DialogResult.OK Then
                Dim server As String = frm.cmbServer.Text
                Dim database As String = frm.cmb_database.Text
                Dim user As String = frm.txt_user_id.Text
                Dim password As String = frm.txt_password.Text
                Dim path As String = frm.txt_path.Text
                Dim timing As New List(Of String)
                For Each item As String In frm.lst_timing.Items
                    timing.Add(item)
                Next
                Update_Device(server, database, user, password, path, timing, frm.txt_company_name.Text, frm.cmb_system_type_id.SelectedIndex, frm.NumericUpDown1.Value)

                Save()

            End If
        End If


    End Sub

    ''' <summary>
    ''' Finds the row by the list's displayed name, deletes that device's registry subtree, removes
    ''' the row, then Save rewrites the remaining rows; with no match nothing happens.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim rows() As DataRow = dst_device_list.Tables(0).Select("name='" & Replace(lst_devices.Text, "'", "''") & "'")
        If rows.Length > 0 Then
            Registry.LocalMachine.OpenSubKey("SOFTWARE\" & key_name, True).DeleteSubKeyTree(rows(0)("name"))
            dst_device_list.Tables(0).Rows.Remove(rows(0))
            Save()
        End If
    End Sub
    ''' <summary>
    ''' Runs msiexec quietly on MaxAutoBackup.msi from the startup folder, passes that folder as
    ''' several directory properties, adds all features, suppresses restart and writes a verbose log
    ''' there. It blocks until msiexec exits and returns True whatever the outcome, so BackUp_Load
    ''' rechecks the service itself.
    ''' </summary>
    Public Function InstallSoftware() As Boolean
        Dim p As New Process
        Dim linkToExe As String = "MSIEXEC.EXE"

        Dim startupPath As String = Application.StartupPath
        Dim installFile As String = startupPath & "\MaxAutoBackup.msi"

        Dim startArgument As String = " "

        startArgument += " /q /i  " & Chr(34) & installFile & Chr(34)
        startArgument += " APPDIR=" & Chr(34) & startupPath & Chr(34)
        startArgument += " INSTALLFOLDER=" & Chr(34) & startupPath & Chr(34)
        startArgument += " TARGETDIR=" & Chr(34) & startupPath & Chr(34)
        startArgument += " PRODUCTDIR=" & Chr(34) & startupPath & Chr(34)
        startArgument += " ADDLOCAL=ALL "


        startArgument += " /norestart "
        startArgument += "/L*V "
        startArgument += Chr(34) & startupPath & "/Backuplog.txt" & Chr(34)


        p.StartInfo.FileName = linkToExe
        p.StartInfo.Arguments = startArgument
        ' Records the full msiexec argument string in the event log.
        code.Log.Message(startArgument, System.Diagnostics.EventLogEntryType.Warning)
        p.StartInfo.Verb = "runas"
        p.StartInfo.UseShellExecute = False
        p.Start()

        Dim myprocess As Process = Process.GetProcessById(p.Id)
        If (myprocess IsNot Nothing) Then
            myprocess.WaitForExit()
        End If

        Return True

    End Function
    Private Sub Install_Service()
        InstallSoftware()
    End Sub
    Private myProcess As Process
    ''' <summary>
    ''' Refreshes btn_status text and servicestatus from the matching service on each tick, calling
    ''' DoEvents between services so the form keeps responding.
    ''' </summary>
    Private Sub Timer1_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Timer1.Elapsed
        For Each service As System.ServiceProcess.ServiceController In ServiceController.GetServices
            Application.DoEvents()

            If service.ServiceName = service_name Then
                btn_status.Text = service.Status.ToString
                servicestatus = service.Status
            End If

        Next

    End Sub
    ''' <summary>
    ''' The default value 0 matches no ServiceControllerStatus member (Stopped is 1), so before the
    ''' first timer tick the drop-down leaves all three items enabled.
    ''' </summary>
    Dim servicestatus As ServiceProcess.ServiceControllerStatus
    ''' <summary>
    ''' Stopped leads to Start and Paused to Continue, while other states are ignored; the call does
    ''' not wait, and the new status reaches the UI through the timer.
    ''' </summary>
    Private Sub StartToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles btn_start.Click
        For Each service As System.ServiceProcess.ServiceController In ServiceController.GetServices
            If service.ServiceName = service_name Then

                Select Case service.Status
                    Case System.ServiceProcess.ServiceControllerStatus.Stopped
                        service.Start()
                    Case System.ServiceProcess.ServiceControllerStatus.Paused
                        service.Continue()
                End Select
            End If

        Next

    End Sub

    ''' <summary>
    ''' Running disables start, Paused disables pause, and Stopped disables pause and stop; pending
    ''' states leave all three enabled.
    ''' </summary>
    Private Sub btn_status_DropDownOpening(sender As Object, e As EventArgs) Handles btn_status.DropDownOpening
        btn_start.Enabled = True
        btn_paus.Enabled = True
        btn_stop.Enabled = True
        Select Case servicestatus
            Case ServiceProcess.ServiceControllerStatus.Running
                btn_start.Enabled = False
                Exit Select
            Case ServiceProcess.ServiceControllerStatus.Paused
                btn_paus.Enabled = False
                Exit Select
            Case ServiceProcess.ServiceControllerStatus.Stopped
                btn_paus.Enabled = False
                btn_stop.Enabled = False
                Exit Select
        End Select
    End Sub

    ''' <summary>
    ''' Calls Pause on the matching service whatever its current state; the drop-down logic is what
    ''' keeps this item disabled when the service is paused or stopped.
    ''' </summary>
    Private Sub btn_paus_Click(sender As Object, e As EventArgs) Handles btn_paus.Click
        For Each service As System.ServiceProcess.ServiceController In ServiceController.GetServices
            If service.ServiceName = service_name Then

                service.Pause()
            End If

        Next
    End Sub

    ''' <summary>
    ''' Opens the backup dialog modally; nothing is read back from it.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Call (New frm_backupnow).ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the restore dialog modally; nothing is read back from it.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Call (New frm_restorenow).ShowDialog()
    End Sub

    ''' <summary>
    ''' Calls Stop on the matching service without waiting for it to stop; the timer picks up the
    ''' change.
    ''' </summary>
    Private Sub btn_stop_Click(sender As Object, e As EventArgs) Handles btn_stop.Click
        For Each service As System.ServiceProcess.ServiceController In ServiceController.GetServices
            If service.ServiceName = service_name Then

                service.Stop()
            End If

        Next
    End Sub
End Class
