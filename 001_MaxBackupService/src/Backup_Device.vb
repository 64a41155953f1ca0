Imports System.Data.SqlClient
Imports System.IO
''' <summary>
''' One run of a scheduled job: BACKUP DATABASE through the job's SQL login into its backup folder
''' as "&lt;company&gt; &lt;database&gt; yyyy-MM-dd HHmmss.BAK", then keeps at most Max_File_Count of the
''' job's files there, removing the oldest. Errors go to the caller (Service1.Run_Devices logs them).
''' </summary>
Public Class Backup_Device
    Private System_Type_ID As Integer
    Private Device_Name, Server, DataBase, Login_User, Login_Password, BackUp_Path, now_d, Compnay_Name As String
    Private Max_File_Count As Integer

    Sub New(System_Type_ID As Integer, Device_Name As String, Server As String, DataBase As String, Login_User As String,
            Login_Password As String, BackUp_Path As String, now_d As String, Compnay_Name As String, Max_File_Count As Integer)
        Me.System_Type_ID = System_Type_ID
        Me.Device_Name = Device_Name
        Me.Server = Server
        Me.DataBase = DataBase
        Me.Login_User = Login_User
        Me.Login_Password = Login_Password
        Me.BackUp_Path = BackUp_Path
        Me.now_d = now_d
        Me.Compnay_Name = Compnay_Name
        Me.Max_File_Count = Max_File_Count
    End Sub

    Public Sub Run_BackUp()
        Dim prefix As String = Compnay_Name & " " & DataBase & " "
        Dim file As String = Path.Combine(BackUp_Path, prefix & Format(Now, "yyyy-MM-dd HHmmss") & ".BAK")
        Dim csb As New SqlConnectionStringBuilder With {.DataSource = Server, .InitialCatalog = DataBase, .UserID = Login_User, .Password = Login_Password}
        Using cn As New SqlConnection(csb.ConnectionString)
            cn.Open()
            Using cmd As New SqlCommand("BACKUP DATABASE @db TO DISK = @file", cn)
                cmd.Parameters.AddWithValue("@db", DataBase)
                cmd.Parameters.AddWithValue("@file", file)
                cmd.CommandTimeout = 0
                cmd.ExecuteNonQuery()
            End Using
        End Using
        msgbox("Backup " & Device_Name & " at " & now_d & ": " & file, EventLogEntryType.SuccessAudit)

        Dim files = New DirectoryInfo(BackUp_Path).GetFiles(prefix & "*.BAK").OrderByDescending(Function(f) f.LastWriteTimeUtc).ToList()
        For Each old As FileInfo In files.Skip(Max_File_Count)
            old.Delete()
        Next
    End Sub
End Class
