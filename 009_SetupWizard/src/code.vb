' Holds setup-wizard globals and helpers: a shared MyRegistery for connection profiles, one
' instance of each wizard form, a temp working folder, a process lookup by name, two independent
' 64-bit checks and the start of a silent SQL Server Express install. The module's fields are
' created on first use of the module, so the forms and the MyRegistery constructor run at that
' point.
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Module code
    ''' <summary>
    ''' Only wProcessorArchitecture is read after GetNativeSystemInfo fills the structure, and it is
    ''' compared with the PROCESSOR_ARCHITECTURE constants.
    ''' </summary>
    <StructLayoutAttribute(LayoutKind.Sequential)> Public Structure SYSTEM_INFO
        Public wProcessorArchitecture As Integer
        Public wReserved As Integer
        Public dwPageSize As Long
        Public lpMinimumApplicationAddress As Long
        Public lpMaximumApplicationAddress As Long
        Public dwActiveProcessorMask As Long
        Public dwNumberOfProcessors As Long
        Public dwProcessorType As Long
        Public dwAllocationGranularity As Long
        Public wProcessorLevel As Integer
        Public wProcessorRevision As Integer
    End Structure
    Private Declare Sub GetNativeSystemInfo Lib "kernel32" (ByRef lpSystemInfo As SYSTEM_INFO)
    Const PROCESSOR_ARCHITECTURE_AMD64 As Long = 9
    Const PROCESSOR_ARCHITECTURE_IA64 As Long = 6
    Const PROCESSOR_ARCHITECTURE_INTEL As Long = 0
    Const PROCESSOR_ARCHITECTURE_UNKNOWN As Long = 65535
    Public Const Default_password As String = "<default-password>"

    Public frm_conn As New MyRegistery
    Public instance_name As String = "Grapes_Server"
    ''' <summary>
    ''' Creates the Grapes System folder under the user's temp directory when missing and returns
    ''' its path without a trailing separator.
    ''' </summary>
    Public Function Get_Temp_path() As String
        If IO.Directory.Exists(My.Computer.FileSystem.SpecialDirectories.Temp + "\Grapes System") = False Then
            IO.Directory.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.Temp + "\Grapes System")
        End If
        Return My.Computer.FileSystem.SpecialDirectories.Temp + "\Grapes System"
    End Function
    ''' <summary>
    ''' Returns the first running process whose ProcessName, which carries no .exe extension, equals
    ''' processname, or Nothing when none does.
    ''' </summary>
    Function Get_Runing_Process(ByVal processname As String) As System.Diagnostics.Process
        For Each x As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
            Try
                If x.ProcessName = processname Then
                    Return x
                End If
            Catch ex As InvalidOperationException
                ' The process has exited since the list was taken: it is not running.
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' True only for AMD64 or IA64 native architecture. Any other value falls through to the
    ''' handler labels with Err.Number zero and returns the default False. A raised error resumes at
    ''' Err_Exit, which clears Err, so failures also return False.
    ''' </summary>
    Public Function IsOS64Bit() As Boolean
        On Error GoTo Err_Handler
        Dim sinfo As SYSTEM_INFO
        GetNativeSystemInfo(sinfo)
        If (sinfo.wProcessorArchitecture = PROCESSOR_ARCHITECTURE_AMD64) Or (sinfo.wProcessorArchitecture = PROCESSOR_ARCHITECTURE_IA64) Then
            Return True
        End If
Err_Exit:
Err_Handler:
        If Err.Number Then
            Resume Err_Exit
        End If
    End Function
    ''' <summary>
    ''' Decides from the first processor's Identifier string: an identifier such as Intel64 Family 6
    ''' contains 64 and gives True. If the key is absent, regKey is Nothing, GetValue throws and the
    ''' exception reaches the caller.
    ''' </summary>
    Public Function Is_OS_64Bit() As Boolean
        Dim regKey As Microsoft.Win32.RegistryKey
        regKey = My.Computer.Registry.LocalMachine.OpenSubKey("Hardware\Description\System\CentralProcessor\0")
        Dim ident As String
        Try
            ident = regKey.GetValue("Identifier").ToString()
        Finally
            If regKey IsNot Nothing Then regKey.Close()
        End Try
        If ident.Contains("64") Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Each wizard page is a single instance, so all code reaching it through these fields shares
    ''' the same form object.
    ''' </summary>
    Public frmwelcome As New frm_welcome
    Public frmagreement As New frm_agreement
    Public frmserver As New frm_server
    Public frmapply As New frm_apply_wizard
    Public frmcreatefiles As New frm_create_files
    Public frmcompany As New frm_company_configuration
    Public frmupgrade As New frm_upgrade
    Public frmupgradeprocess As New frm_upgrade_process

    ''' <summary>
    ''' Starts SQLEXPR_ADV.exe from the application folder with the runas verb, which needs
    ''' UseShellExecute True and raises an elevation prompt. It does not wait for the installer, and
    ''' a declined prompt or missing file is reported through MsgBox.
    ''' </summary>
    Sub Setup_SQLServer()
        Try
            Dim processInfo As New ProcessStartInfo()
            processInfo.FileName = System.Windows.Forms.Application.StartupPath + "\SQLEXPR_ADV.exe"
            processInfo.Verb = "runas"
            processInfo.Arguments = "/q /Action=Install /Hideconsole /IAcceptSQLServerLicenseTerms=True /Features=SQL,Tools /InstanceName=SQLExpress /SQLSYSADMINACCOUNTS=Builtin\Administrators /SQLSVCPASSWORD=<sql-service-password>"
            processInfo.WindowStyle = ProcessWindowStyle.Normal

            processInfo.UseShellExecute = True
            Dim p As Process = Process.Start(processInfo)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Module
