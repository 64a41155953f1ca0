' A dialog lets the user choose a SQL Server instance, SQL login credentials, a database and a
' backup folder, then runs BACKUP DATABASE on it. The instance list comes from SQLServiceList. Any
' edit to server, user or password raises Connection_Changed, which empties the database list. The
' list is refilled from master each time it drops down. The backup button first calls Check to
' test a connection to the chosen database. It then checks the folder, unless server mode is on,
' builds a timestamped file name and runs the backup with no command timeout.
Imports System.ComponentModel
Imports System.Data.Common
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports code
Imports System.IO
Public Class frm_backupnow

    ''' <summary>
    ''' Holds the password text the designer put in the box, captured on Load, so Button1 can
    ''' restore it.
    ''' </summary>
    Dim Default_password As String
    Dim sl As New SQLServiceList
    Dim currentinstance As String
    ''' <summary>
    ''' The machine name is the preferred instance when the list holds an exact match for it.
    ''' </summary>
    Dim defaultinstance As String = Environment.MachineName
    Public Sub load_Database()
        Try
            ' Connects to master with SQL authentication; the builder quotes each value, so
            ' server, user or password text can't break the connection string.
            Dim str_connection = (New SqlConnectionStringBuilder With {.DataSource = cmbServer.Text, .InitialCatalog = "master", .Password = txt_password.Text, .UserID = txt_user_id.Text}).ConnectionString
            Using _SqlConnection As New SqlConnection
            Dim _SqlCommand As SqlCommand
            _SqlConnection.ConnectionString = str_connection
            ' The connection is new and therefore Closed, so this branch always runs.
            If _SqlConnection.State <> ConnectionState.Open And _SqlConnection.State <> ConnectionState.Connecting Then
                _SqlConnection.Open()
                ' The connection string variable is reused to hold the query, which leaves out
                ' system databases and the two report server databases.
                str_connection = "select * from [sys].[databases] where name not in ('master','tempdb','model','msdb','ReportServer','ReportServerTempDB')"
                _SqlCommand = New SqlCommand(str_connection, _SqlConnection)
                Dim _DataSet As New DataSet
                Dim da As New SqlDataAdapter(_SqlCommand)
                da.Fill(_DataSet, "master")
                For Each _DataRow As DataRow In _DataSet.Tables(0).Rows
                    ' Each dropdown calls this again, and the list is only cleared on
                    ' Connection_Changed, so Contains keeps names from being added twice.
                    If Not cmb_database.Items.Contains(_DataRow("name")) Then
                        cmb_database.Items.Add(_DataRow("name"))
                    End If
                Next
            End If
            End Using
        Catch ex As Exception
            ' On failure the list keeps whatever it already held.
            Log.Message(ex.Message, EventLogEntryType.Error)
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Returns the number of instances found. When there are none, no Return runs and the Integer
    ''' default of 0 comes back.
    ''' </summary>
    Function PopulateComboBoxes() As Integer
        sl = New SQLServiceList
        cmbServer.DataSource = sl.Instances()
        cmbServer.DisplayMember = "InstanceName"
        cmbServer.ValueMember = "InstanceName"
        If cmbServer.Items.Count > 0 Then
            If defaultinstance IsNot Nothing Then
                ' FindStringExact compares the whole display text without regard to case. A
                ' machine named SRV01 matches an item SRV01, but not SRV01\SQLEXPRESS; in that
                ' case index 0 is chosen.
                Dim i As Integer = cmbServer.FindStringExact(defaultinstance)
                If i > -1 Then
                    cmbServer.SelectedIndex = i
                Else
                    cmbServer.SelectedIndex = 0
                End If
            End If
            currentinstance = cmbServer.SelectedValue.ToString
            Return cmbServer.Items.Count
        End If
    End Function
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.PopulateComboBoxes()
        ' Reloads instances and then empties the database list, since its names may belong to
        ' another server.
        RaiseEvent Connection_Changed()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Restores the sa login with the password captured at load.
        txt_user_id.Text = "sa"
        txt_password.Text = Default_password
        RaiseEvent Connection_Changed()
    End Sub
    ''' <summary>
    ''' Clearing here means the database list only ever shows names from the current server and
    ''' credentials.
    ''' </summary>
    Private Sub frm_add_database_Connection_Changed() Handles Me.Connection_Changed
        cmb_database.Items.Clear()
    End Sub

    Private Sub frm_add_database_Load(sender As Object, e As EventArgs) Handles Me.Load
        Default_password = txt_password.Text
        RaiseEvent Connection_Changed()
    End Sub

    Public Event Connection_Changed()

    Private Sub cmbServer_TextChanged(sender As Object, e As EventArgs) Handles cmbServer.TextChanged
        RaiseEvent Connection_Changed()
    End Sub

    Private Sub txt_user_id_TextChanged(sender As Object, e As EventArgs) Handles txt_user_id.TextChanged
        RaiseEvent Connection_Changed()
    End Sub

    Private Sub txt_password_TextChanged(sender As Object, e As EventArgs) Handles txt_password.TextChanged
        RaiseEvent Connection_Changed()
    End Sub

    ''' <summary>
    ''' Opens a test connection with the chosen database as the initial catalog. It fails if the
    ''' database can't be reached or the login can't open it, and in that case it returns False
    ''' after showing the error.
    ''' </summary>
    Public Function Check() As Boolean
        Try
            Dim str_connection = (New SqlConnectionStringBuilder With {.DataSource = cmbServer.Text, .InitialCatalog = cmb_database.Text, .Password = txt_password.Text, .UserID = txt_user_id.Text}).ConnectionString
            Dim _SqlConnection As New SqlConnection
            _SqlConnection.ConnectionString = str_connection
            If _SqlConnection.State <> ConnectionState.Open And _SqlConnection.State <> ConnectionState.Connecting Then
                _SqlConnection.Open()
            End If
            _SqlConnection.Close()
            _SqlConnection.Dispose()
            Return True
        Catch ex As Exception
            Log.Message(ex.Message, EventLogEntryType.Error)
            MsgBox(ex.Message)
            Return False
        End Try
    End Function
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            If Check() Then
                ' This folder check runs on this machine, so server mode, where the server picks
                ' its own backup folder, skips it.
                If rd_server.Checked OrElse System.IO.Directory.Exists(txt_path.Text) Then
                    Using _SqlConnection As New SqlConnection((New SqlConnectionStringBuilder With {.DataSource = cmbServer.Text, .InitialCatalog = cmb_database.Text, .Password = txt_password.Text, .UserID = txt_user_id.Text}).ConnectionString)
                    If _SqlConnection.State <> ConnectionState.Open Then
                        _SqlConnection.Open()
                        Dim str_command As String

                        If rd_server.Checked Then
                            ' A bare file name with no folder lets the server place it in its own
                            ' default backup directory. Doubling ] escapes the identifier, and
                            ' doubling ' escapes the string literal. The name is the database, two
                            ' spaces, then day, month abbreviation, year and HHmmss, with no
                            ' colons.
                            str_command = "BACKUP DATABASE [" & cmb_database.Text.Replace("]", "]]") & "] TO DISK = '" & (cmb_database.Text & "  " & Format(Now(), "dd MMM yyyy HHmmss") & ".BAK").Replace("'", "''") & "'"
                        Else
                            str_command = "BACKUP DATABASE [" & cmb_database.Text.Replace("]", "]]") & "] TO DISK = '" & (txt_path.Text & "\" & cmb_database.Text & "  " & Format(Now(), "dd MMM yyyy HHmmss") & ".BAK").Replace("'", "''") & "'"
                        End If

                        Dim _SqlCommand As New SqlCommand(str_command, _SqlConnection)
                        ' 0 removes the timeout so large backups are not cut off.
                        _SqlCommand.CommandTimeout = 0
                        _SqlCommand.ExecuteNonQuery()
                        MsgBox("Finished Backup Process ")
                        GC.Collect()
                    End If
                    End Using
                Else
                    MsgBox("does not exist backup directory,please check directory path !")
                End If

            End If
        Catch ex As Exception
            Log.Message(ex.Message, EventLogEntryType.Error)
            ' The OK/Cancel answer is not read; either choice just closes the box.
            MsgBox(ex.Message, MsgBoxStyle.OkCancel)
            GC.Collect()
        End Try
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Setting DialogResult closes the form when it was shown modally.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    ''' <summary>
    ''' Takes the first file path of the selected database and cuts it at "\DATA\", then appends
    ''' "\Backup". For example, C:\X\MSSQL\DATA\Sales.mdf becomes C:\X\MSSQL\Backup. The IndexOf is
    ''' case-sensitive. If the path lacks that segment, Remove throws, the catch shows the error,
    ''' and Nothing is returned. Nothing is also returned when no databases are loaded.
    ''' </summary>
    Public Function Get_Default_BackupPath() As String
        Try
            If cmb_database.Items.Count > 0 Then
                Dim currentdb = cmb_database.Text
                Dim str_connection = (New SqlConnectionStringBuilder With {.DataSource = cmbServer.Text, .InitialCatalog = currentdb, .Password = txt_password.Text, .UserID = txt_user_id.Text}).ConnectionString
                Using _SqlConnection As New SqlConnection
                _SqlConnection.ConnectionString = str_connection
                If _SqlConnection.State <> ConnectionState.Open And _SqlConnection.State <> ConnectionState.Connecting Then
                    _SqlConnection.Open()

                    ' The three-part name reads that database's own sys.database_files rather than
                    ' master's.
                    str_connection = "select top(1) physical_name from [" & currentdb.Replace("]", "]]") & "].[sys].[database_files];"
                    Dim _SqlCommand = New SqlCommand(str_connection, _SqlConnection)
                    Dim _DataSet As New DataSet
                    Dim da As New SqlDataAdapter(_SqlCommand)
                    da.Fill(_DataSet, currentdb)
                    If _DataSet.Tables(0).Rows.Count > 0 Then
                        Dim path As String = CStr(_DataSet.Tables(0).Rows(0).Item("physical_name"))
                        Dim index = path.IndexOf("\DATA\", 0)
                        path = path.Remove(index, path.Length - index)
                        path &= "\Backup"
                        Return path
                    End If
                End If
                End Using
            End If
            Return Nothing
        Catch ex As Exception
            Log.Message(ex.Message, EventLogEntryType.Error)
            MsgBox(ex.Message)
        End Try
    End Function

    Private Sub rd_server_CheckedChanged(sender As Object, e As EventArgs) Handles rd_server.CheckedChanged
        If rd_server.Checked Then
            txt_path.ReadOnly = True
            btn_path.Enabled = False
            ' In server mode the path is shown read-only for information; the backup command
            ' itself does not use txt_path then.
            txt_path.Text = Get_Default_BackupPath()
        Else
            txt_path.ReadOnly = False
            btn_path.Enabled = True
        End If
    End Sub

    Private Sub cmb_database_DropDown(sender As Object, e As EventArgs) Handles cmb_database.DropDown
        ' The database list is filled lazily, at the moment the user opens it, using the current
        ' server and credentials.
        Me.load_Database()
    End Sub

    Private Sub btn_path_Click(sender As Object, e As EventArgs) Handles btn_path.Click
        Dim folder As New FolderBrowserDialog
        Dim userResponse As DialogResult = folder.ShowDialog
        If userResponse = Windows.Forms.DialogResult.OK Then
            If Not IsNothing(folder.SelectedPath) Then
                txt_path.Text = folder.SelectedPath
            End If
        End If
    End Sub

    Private Sub cmb_database_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_database.SelectedIndexChanged

    End Sub

End Class
