Imports System.Globalization
Imports System.ServiceProcess
Imports System.Timers
Imports System.Windows.Forms

Public Class Service1
    Public GlobalDatedFromat As String = "dd/MMM/yyyy"
    Sub New()

        ' This call is required by the designer.
        Try
            InitializeComponent()
        Catch ex As Exception
            msgbox(ex.Message, EventLogEntryType.Error)
        End Try

        ' Add any initialization after the InitializeComponent() call.

    End Sub


    Protected Overrides Sub OnStart(ByVal args() As String)
        Try

            ' Add code here to start your service. This method should set things
            ' in motion so your service can do its work.
            Dim MyCulture As New CultureInfo("en-us")
            ' Fixes dd/MMM/yyyy dates and 12-hour times for this thread regardless of the
            ' machine's regional settings.
            Dim MyTimeFormat As New DateTimeFormatInfo

            MyTimeFormat.DateSeparator = "/"
            MyTimeFormat.LongDatePattern = "dd-MMMM-yyyy"
            MyTimeFormat.ShortDatePattern = GlobalDatedFromat
            MyTimeFormat.LongTimePattern = "hh:mm:ss tt"
            MyTimeFormat.ShortTimePattern = "hh:mm tt"
            MyCulture.DateTimeFormat = MyTimeFormat
            Application.CurrentCulture = MyCulture
            Threading.Thread.CurrentThread.CurrentCulture = MyCulture
            Threading.Thread.CurrentThread.CurrentUICulture = MyCulture

            load_connection_file()
            ' One tick per minute matches the HH:mm stamp; a longer interval would skip scheduled
            ' minutes.
            Timer2.Interval = 60000
            Timer2.Start()
            code.msgbox("Succesfully Start Max BackUp Service", EventLogEntryType.SuccessAudit)
        Catch ex As Exception
            msgbox(ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    Protected Overrides Sub OnStop()
        ' Add code here to perform any tear-down necessary to stop your service.
        msgbox("Succesfully Stoped Max BackUp Service", EventLogEntryType.SuccessAudit)
    End Sub
    Sub Run_Devices()
        Try
            ' This is a 24-hour minute stamp, e.g. 14:05 at 2:05 PM. A job runs when its Timeing
            ' text contains it, so "02:30,14:05" matches.
            Dim now_d As String = Format(Now, "HH:mm")
            Dim DL As List(Of DeviceInfo.Max_BackUp_Device_Info) = code.dst_details.FindAll(Function(x) x.Timeing.Contains(now_d))
            If DL.Count > 0 Then
                ' An exception from one job is logged and later jobs for the same minute still
                ' run.
                For Each db In DL
                    Try

                    Dim BK As New Backup_Device(db.System_Type_ID, db.Device_Name, db.Server, db.DataBase,
                        db.Login_User, db.Login_Password, db.BackUp_Path, now_d, db.Compnay_Name, db.Max_File_Count)


                    BK.Run_BackUp()

                    Catch ex As Exception
                        msgbox("Run Devices:" & ex.Message, EventLogEntryType.Error)
                    End Try
                Next
            End If
        Catch ex As Exception
            msgbox("Run Devices:" & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub
    Private Sub Timer2_Elapsed(sender As Object, e As ElapsedEventArgs) Handles Timer2.Elapsed
        Try
            ' Settings are reloaded every tick so edited jobs apply without restarting the
            ' service.
            load_connection_file()
            Run_Devices()
        Catch ex As Exception
            msgbox("Timer Process Error :" & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

End Class
