' Restores a SQL Server database from a backup file chosen on this form, using the server, login
' and password typed in or picked here. The server list comes from SQLServiceList, and any change
' to server, user or password raises Connection_Changed, which empties the database list until
' load_Database fills it again. Restoring first tests the login with Check, finds the server's
' data folder from master's file path, and reads the backup's file list. It then runs one batch
' that creates the target if missing, forces single-user mode, restores with its files moved, and
' reopens the database to all users. Errors are logged through code.Log.Message and shown in a
' message box.
Imports System.Data.Sql
Imports System.Data.SqlClient
Public Class frm_restorenow
  ''' <summary>
  ''' Holds the password text the form had when it loaded, so Button1 can put it back together with
  ''' the "sa" login.
  ''' </summary>
  Dim Default_password As String
  Public Sub load_Database()
    Try
      cmb_database.Items.Clear()
      ' Uses SQL login credentials from the text boxes against master, so the listing works even
      ' before a database is chosen.
      Dim connstr As String = (New SqlConnectionStringBuilder With {.DataSource = cmbServer.Text, .InitialCatalog = "master", .Password = txt_password.Text, .UserID = txt_user_id.Text}).ConnectionString
      Using cn As New SqlClient.SqlConnection
      cn.ConnectionString = connstr
      If cn.State <> ConnectionState.Open And cn.State <> ConnectionState.Connecting Then
        cn.Open()
      Else
        Return
      End If
      ' The connection string variable is reused as the query text, which leaves out the system
      ' and report-server databases.
      connstr = "select * from [sys].[databases] where name not in ('master','tempdb','model','msdb','ReportServer','ReportServerTempDB')"
      Dim cmd As New SqlCommand(connstr, cn)
      Dim ds As New DataSet
      Dim da As New SqlDataAdapter(cmd)
      ' The table name given here is not used later; the loop reads the first table by index.
      da.Fill(ds, "master")
      For Each DRow As DataRow In ds.Tables(0).Rows
        cmb_database.Items.Add(DRow("name"))
      Next
      End Using
    Catch ex As Exception
      code.Log.Message(ex.Message, EventLogEntryType.Error)
      MsgBox(ex.Message)
    End Try
  End Sub
  Dim sl As New SQLServiceList
  Dim currentinstance As String
  ''' <summary>
  ''' The machine name is the instance preselected when the list contains it.
  ''' </summary>
  Dim defaultinstance As String = System.Environment.MachineName
  ''' <summary>
  ''' Returns the number of instances found; with none, no Return runs, so the Integer result is 0.
  ''' </summary>
  Public Function PopulateComboBoxes() As Integer
    sl = New SQLServiceList

    cmbServer.DataSource = sl.Instances
    cmbServer.DisplayMember = "InstanceName"
    cmbServer.ValueMember = "InstanceName"
    If cmbServer.Items.Count > 0 Then
      If defaultinstance IsNot Nothing Then
        Dim index As Integer
        ' FindStringExact matches the whole entry, so a machine named SRV1 does not match
        ' "SRV1\SQLEXPRESS"; the index is then -1 and the first entry is selected.
        index = cmbServer.FindStringExact(defaultinstance)
        If index > -1 Then
          cmbServer.SelectedIndex = index
        Else
          cmbServer.SelectedIndex = 0
        End If
      End If
      currentinstance = cmbServer.SelectedValue.ToString
      Return cmbServer.Items.Count
    End If
  End Function
  Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
    PopulateComboBoxes()
    RaiseEvent Connection_Changed()
  End Sub

  Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
    txt_user_id.Text = "sa"
    txt_password.Text = Default_password
    RaiseEvent Connection_Changed()
  End Sub
  ''' <summary>
  ''' Clearing on every change keeps the database list from showing names read with a different
  ''' server or login.
  ''' </summary>
  Private Sub frm_add_database_Connection_Changed() Handles Me.Connection_Changed
    cmb_database.Items.Clear()
  End Sub
  ''' <summary>
  ''' Reads the password before raising the event, so the designer's value becomes the default.
  ''' </summary>
  Private Sub frm_add_database_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
    Default_password = txt_password.Text
    RaiseEvent Connection_Changed()
  End Sub
  Public Event Connection_Changed()
  Private Sub cmbServer_TextChanged(sender As System.Object, e As System.EventArgs) Handles cmbServer.TextChanged
    RaiseEvent Connection_Changed()
  End Sub
  Private Sub txt_user_id_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_user_id.TextChanged
    RaiseEvent Connection_Changed()
  End Sub
  Private Sub txt_password_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_password.TextChanged
    RaiseEvent Connection_Changed()
  End Sub
  ''' <summary>
  ''' Opens and closes a master connection only to prove the login works; on failure it logs, shows
  ''' the error and returns False.
  ''' </summary>
  Public Function Check() As Boolean
    Try
      Dim connstr As String = (New SqlConnectionStringBuilder With {.DataSource = cmbServer.Text, .InitialCatalog = "master", .Password = txt_password.Text, .UserID = txt_user_id.Text}).ConnectionString
      Dim cn As New SqlClient.SqlConnection
      cn.ConnectionString = connstr
      If cn.State <> ConnectionState.Open And cn.State <> ConnectionState.Connecting Then
        cn.Open()
      End If
      cn.Close()
      cn.Dispose()
      Return True
    Catch ex As Exception
      code.Log.Message(ex.Message, EventLogEntryType.Error)
      MsgBox(ex.Message)
      Return False
    End Try
  End Function
  ''' <summary>
  ''' The caller must pass an open connection whose current database is master.
  ''' </summary>
  Public Function Get_Sql_File_Location(cn As SqlConnection) As String
    Dim result As String
    Try
      Dim s_sql As String = "select physical_name from [sys].[database_files] where name='master';"
      Dim cmd As SqlCommand = New SqlCommand(s_sql, cn)
      Dim reader As SqlDataReader = cmd.ExecuteReader()
      If reader.HasRows Then
        reader.Read()
        result = reader(0)
        reader.Close()
        reader.Dispose()
      End If
      cmd.Dispose()
      Return result
    Catch ex As Exception
      code.Log.Message(ex.Message, EventLogEntryType.Error)

      MsgBox(ex.Message)
    End Try
  End Function
  Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
    Try
      If Check() Then
        Using cn As New SqlClient.SqlConnection((New SqlConnectionStringBuilder With {.DataSource = cmbServer.Text, .InitialCatalog = "master", .Password = txt_password.Text, .UserID = txt_user_id.Text}).ConnectionString)
        If cn.State <> ConnectionState.Open Then
          cn.Open()
          Dim SQL_File_Location As String = Get_Sql_File_Location(cn)
          SQL_File_Location.Replace("mastlog.ldf", cmb_database.Text & ".ldf")
          ' Cuts the file name off the folder, so "C:\X\DATA\master.mdf" becomes "C:\X\DATA";
          ' Replace matches case exactly.
          SQL_File_Location = SQL_File_Location.Replace("\master.mdf", "")
          ' FILELISTONLY returns one row per file in the backup, giving each file's logical name,
          ' physical name and type (D for data, L for log).
          Dim s_sql_backup As String = "RESTORE FILELISTONLY FROM DISK=@path"
          Dim cmd As SqlClient.SqlCommand = New SqlCommand(s_sql_backup, cn)
          cmd.Parameters.AddWithValue("@path", txt_path.Text)
          Dim ds As DataSet = New DataSet
          Dim da As SqlDataAdapter = New SqlDataAdapter(cmd)
          da.Fill(ds)
          Dim DataLogicalName As String
          Dim DataPhysicalName As String
          Dim LogLogicalName As String
          Dim LogPhysicalName As String
          If ds.Tables.Count > 0 Then

            ' Only the first data row and first log row are used; if either type is missing,
            ' indexing the empty result throws and the catch below reports it.
            DataLogicalName = ds.Tables(0).Select("type='D'")(0)("logicalname")
            DataPhysicalName = ds.Tables(0).Select("type='D'")(0)("physicalname")
            LogLogicalName = ds.Tables(0).Select("type='L'")(0)("logicalname")
            LogPhysicalName = ds.Tables(0).Select("type='L'")(0)("physicalname")
          End If

          ' Names cannot be passed as parameters in CREATE, ALTER or RESTORE, so they are
          ' bracket-quoted with any "]" doubled, for example a]b becomes [a]]b]; db_id still gets
          ' the plain name through @db_name.
          Dim db_quoted As String = "[" & cmb_database.Text.Replace("]", "]]") & "]"
          ' Creating a missing database first lets the ALTER DATABASE below find it before the
          ' restore overwrites it.
          s_sql_backup = "use master" _
                         & " ;declare @dbname nvarchar(max) ;" _
                         & " if db_id(@db_name) is  null " _
                         & " begin" _
                         & " create database " & db_quoted & " ;set @dbname = @db_name end ;"
          ' Rolling back and disconnecting other sessions is needed, because RESTORE cannot
          ' replace a database that is in use.
          s_sql_backup = s_sql_backup & "ALTER DATABASE " & db_quoted & " SET SINGLE_USER WITH ROLLBACK IMMEDIATE;"
          ' MOVE puts the data and log files under the server's data folder, REPLACE overwrites
          ' the existing database, and STATS = 5 reports progress every five percent.
          s_sql_backup = s_sql_backup & "RESTORE DATABASE " & db_quoted & " FROM DISK=@path " & _
                         " WITH  FILE = 1, " & _
                         "     MOVE @data_logical TO @data_file, " & _
                         "   MOVE @log_logical TO @log_file ," & _
                         "NOUNLOAD,  REPLACE,  STATS = 5 "
          s_sql_backup = s_sql_backup & "ALTER DATABASE " & db_quoted & "  SET MULTI_USER; "
          cmd = New SqlCommand(s_sql_backup, cn)
          ' A timeout of zero removes the time limit, since a large restore can run longer than
          ' the default.
          cmd.CommandTimeout = 0
          cmd.Parameters.AddWithValue("@db_name", cmb_database.Text)
          cmd.Parameters.AddWithValue("@path", txt_path.Text)
          cmd.Parameters.AddWithValue("@data_logical", If(DataLogicalName, ""))
          ' For folder C:\X\DATA and database Sales, the files become C:\X\DATA\Sales.MDF and
          ' C:\X\DATA\Sales_log.LDF.
          cmd.Parameters.AddWithValue("@data_file", SQL_File_Location & "\" & cmb_database.Text & ".MDF")
          cmd.Parameters.AddWithValue("@log_logical", If(LogLogicalName, ""))
          cmd.Parameters.AddWithValue("@log_file", SQL_File_Location & "\" & cmb_database.Text & "_log.LDF")
          cmd.ExecuteNonQuery()
          MsgBox("Finished Restore Database ")
          GC.Collect()

        End If
        End Using
      End If
    Catch ex As Exception
      code.Log.Message(ex.Message, EventLogEntryType.Error)
      MsgBox(ex.Message)
      GC.Collect()
    End Try
  End Sub

  Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
    Me.DialogResult = DialogResult.Cancel
  End Sub

  ''' <summary>
  ''' Derives a backup folder from the chosen database's first file: "C:\P\MSSQL\DATA\Sales.mdf"
  ''' becomes "C:\P\MSSQL\Backup". It returns Nothing when the database list is empty or no file row
  ''' comes back.
  ''' </summary>
  Public Function Get_Default_BackupPath() As String
    Try
      If cmb_database.Items.Count > 0 Then
        Dim db_name As String = cmb_database.Text
        Dim connstr As String = (New SqlConnectionStringBuilder With {.DataSource = cmbServer.Text, .InitialCatalog = db_name, .Password = txt_password.Text, .UserID = txt_user_id.Text}).ConnectionString
        Using cn As New SqlClient.SqlConnection
        cn.ConnectionString = connstr
        If cn.State <> ConnectionState.Open And cn.State <> ConnectionState.Connecting Then
          cn.Open()
          connstr = "select top(1) physical_name from [" & db_name.Replace("]", "]]") & "].[sys].[database_files];"
          Dim cmd As New SqlCommand(connstr, cn)
          Dim ds As New DataSet
          Dim da As New SqlDataAdapter(cmd)
          da.Fill(ds, db_name)

          If ds.Tables(0).Rows.Count > 0 Then
            Dim results As String = ds.Tables(0).Rows(0).Item("physical_name")
            ' Without "\DATA\" in the path, pos is -1 and Remove throws; the catch logs and shows
            ' that error.
            Dim pos As Integer = results.IndexOf("\DATA\", 0)
            results = results.Remove(pos, results.Length - pos)
            results = results & "\Backup"
            Return results

          End If
        End If
        End Using
      End If


      Return Nothing
    Catch ex As Exception
      code.Log.Message(ex.Message, EventLogEntryType.Error)

      MsgBox(ex.Message)
    End Try
  End Function

  Private Sub btn_path_Click(sender As System.Object, e As System.EventArgs) Handles btn_path.Click
    Dim fd As New OpenFileDialog
    If fd.ShowDialog = Windows.Forms.DialogResult.OK Then
      txt_path.Text = fd.FileName
    End If
  End Sub

  ''' <summary>
  ''' Loading is manual; after any change to the connection fields this must be pressed again before
  ''' a database can be picked.
  ''' </summary>
  Private Sub btn_load_database_Click(sender As System.Object, e As System.EventArgs) Handles btn_load_database.Click
    load_Database()
  End Sub
End Class
