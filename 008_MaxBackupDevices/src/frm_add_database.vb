' Gathers the server, login, database, company name and backup times for an automatic backup, and
' can prefill the connection from a saved registry entry. Server names come from the instance
' list, and the database dropdown queries the chosen server each time it opens. Any change to
' server, user or password raises Connection_Changed, which empties the database list so names
' from an earlier server are not kept. The OK button sets DialogResult only after Check has
' validated the fields and opened a test connection to the chosen database.
Imports System.Data.SqlClient
Imports SelreFen

Public Class frm_add_database
    ''' <summary>
    ''' Holds the password box's designer text, captured at Load, so Button1 can restore it together
    ''' with the "sa" user.
    ''' </summary>
    Dim Default_password As String

    Public Sub load_Database()
        Try
            ' Connects to master so databases can be listed before one is chosen; the builder
            ' escapes the typed values into the connection string.
            Dim str As String = (New SqlConnectionStringBuilder With {.DataSource = Me.cmbServer.Text, .InitialCatalog = "master", .Password = Me.txt_password.Text, .UserID = Me.txt_user_id.Text}).ConnectionString
            Using cnDetails As New SqlConnection
            cnDetails.ConnectionString = str
            ' A newly created connection is Closed, so the Else branch is the one that runs.
            If cnDetails.State = ConnectionState.Open Or cnDetails.State = ConnectionState.Connecting Then
            Else
                cnDetails.Open()
                Dim sql As SqlCommand
                ' System databases and the report server databases are left out of the list.
                str = "select * from [sys].[databases] where name not in ('master','tempdb','model','msdb','ReportServer','ReportServerTempDB')"
                sql = New SqlCommand(str, cnDetails)
                Dim sda As New SqlClient.SqlDataAdapter(sql)
                Dim ds As New DataSet
                sda.Fill(ds, "master")
                Dim rd As DataRow
                For Each rd In ds.Tables(0).Rows
                    ' load_Database runs on every dropdown opening and only Connection_Changed
                    ' empties the list, so this check keeps the same name from being added twice.
                    If Not Me.cmb_database.Items.Contains(rd("name")) Then
                        Me.cmb_database.Items.Add(rd("name"))
                    End If
                Next
            End If
            End Using

        Catch ex As Exception
            ' On failure the error is logged and shown, and the dropdown keeps whatever items it
            ' already had.
            code.Log.Message(ex.Message, EventLogEntryType.Error)
            MsgBox(ex.Message)
        End Try
    End Sub

    Private sl As New SQLServiceList
    Private currentinstance As String
    Private defaultinstance As String = Environment.MachineName
    ''' <summary>
    ''' Binds the instance list to cmbServer, selects the instance named like this machine or else
    ''' the first one, and returns the instance count, or 0 when there are none.
    ''' </summary>
    Public Function PopulateComboBoxes() As Integer
        sl = New SQLServiceList
        Me.cmbServer.DataSource = sl.Instances
        Me.cmbServer.DisplayMember = "InstanceName"
        Me.cmbServer.ValueMember = "InstanceName"
        If cmbServer.Items.Count > 0 Then
            If defaultinstance IsNot Nothing Then
                ' FindStringExact returns -1 when no entry matches. With instances "PC1" and
                ' "PC1\SQLEXPRESS" on machine "PC1", index 0 is selected.
                Dim currentIndex As Integer = cmbServer.FindStringExact(defaultinstance)
                If currentIndex > -1 Then
                    cmbServer.SelectedIndex = currentIndex
                Else
                    cmbServer.SelectedIndex = 0
                End If
            End If
            ' SelectedValue is the InstanceName, because ValueMember names that property.
            currentinstance = cmbServer.SelectedValue.ToString

            Return cmbServer.Items.Count

        End If
        Return 0
    End Function
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        PopulateComboBoxes()
        ' Rebinding can select a different server, so the database list is cleared here.
        RaiseEvent Connection_Changed()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.txt_user_id.Text = "sa"
        Me.txt_password.Text = Default_password
        RaiseEvent Connection_Changed()
    End Sub

    ''' <summary>
    ''' The form handles its own event: clearing the items makes the next dropdown opening query the
    ''' current server again.
    ''' </summary>
    Private Sub frm_add_database_Connection_Changed() Handles Me.Connection_Changed
        Me.cmb_database.Items.Clear()
    End Sub

    Private Sub frm_add_database_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Default_password = Me.txt_password.Text
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs)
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
    ''' Runs the checks in order: database, company name, then at least one backup time. The first
    ''' missing item shows a message and returns False. After that, a test connection to the
    ''' selected database must open. Any exception, such as bad credentials or an unreachable
    ''' server, is logged and returns False.
    ''' </summary>
    Public Function Check() As Boolean
        Try
            If Me.cmb_database.Text = "" Then
                MsgBox("Please,choose database name you want to create auto backup!")

                Return False
            ElseIf Me.txt_company_name.Text = "" Then
                MsgBox("Please,enter company name !")
                Me.txt_company_name.Focus()

                Return False
            ElseIf Me.lst_timing.Items.Count = 0 Then
                MsgBox("Please,enter schedual time for auto backup!")
                Return False
            End If
            ' The selected database is the initial catalog, so the login must be able to open that
            ' database, not only reach the server.
            Dim str As String = (New SqlConnectionStringBuilder With {.DataSource = Me.cmbServer.Text, .InitialCatalog = Me.cmb_database.Text, .Password = Me.txt_password.Text, .UserID = Me.txt_user_id.Text}).ConnectionString
            Dim cnDetails As New SqlConnection
            cnDetails.ConnectionString = str
            If cnDetails.State = ConnectionState.Open Or cnDetails.State = ConnectionState.Connecting Then
            Else
                cnDetails.Open()
            End If
            cnDetails.Close()
            cnDetails.Dispose()

            Return True

        Catch ex As Exception
            code.Log.Message(ex.Message, EventLogEntryType.Error)
            MsgBox(ex.Message)

            Return False
        End Try
    End Function

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' DialogResult is set only on success, so a failed check leaves the dialog open for
        ' correction.
        If Check() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
    ''' <summary>
    ''' Filled from the saved registry connection by Load_Connection_File and read by
    ''' btn_pick_connection_Click.
    ''' </summary>
    Public Structure Connection_details
        Dim userid As String
        Dim password As String
        Dim servername As String
        Dim databasename As String
        Dim license_type As String
    End Structure

    Public con As New Connection_details
    ''' <summary>
    ''' Derives a backup folder from the location of one of the selected database's files. It
    ''' returns Nothing when the dropdown has no items, when the query returns no rows, or after a
    ''' logged error.
    ''' </summary>
    Public Function Get_Default_BackupPath() As String
        Try
            If Me.cmb_database.Items.Count > 0 Then
                Dim DatabaseName As String = Me.cmb_database.Text
                Dim str As String = (New SqlConnectionStringBuilder With {.DataSource = Me.cmbServer.Text, .InitialCatalog = DatabaseName, .Password = Me.txt_password.Text, .UserID = Me.txt_user_id.Text}).ConnectionString
                Using cnDetails As New SqlConnection
                cnDetails.ConnectionString = str
                If cnDetails.State = ConnectionState.Open Or cnDetails.State = ConnectionState.Connecting Then
                Else
                    cnDetails.Open()

                    ' Closing brackets in the name are doubled so the name stays inside its [ ]
                    ' quoting. The query takes the first row returned.
                    str = "select top(1) physical_name from [" & DatabaseName.Replace("]", "]]") & "].[sys].[database_files];"
                    Dim sql As New SqlCommand(str, cnDetails)
                    Dim sda As New SqlClient.SqlDataAdapter(sql)
                    Dim ds As New DataSet
                    sda.Fill(ds, DatabaseName)
                    If ds.Tables(0).Rows.Count > 0 Then
                        Dim Path As String = CStr(ds.Tables(0).Rows(0)("physical_name"))
                        ' The search is case-sensitive. If "\DATA\" is absent, i is -1, Remove
                        ' throws, and the Catch logs the error and returns Nothing.
                        Dim i As Integer = Path.IndexOf("\DATA\", 0)
                        Path = Path.Remove(i, Path.Length - i)
                        ' Example: "D:\SQL\DATA\shop.mdf" is cut at "\DATA\" to "D:\SQL" and
                        ' becomes "D:\SQL\Backup".
                        Path = Path & "\Backup"
                        Return Path
                    End If
                End If
                End Using
            End If
            Return Nothing
        Catch ex As Exception
            code.Log.Message(ex.Message, EventLogEntryType.Error)
            MsgBox(ex.Message)

        End Try
        Return Nothing
    End Function

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs)
        load_Database()
    End Sub

    Private Sub rd_server_CheckedChanged(sender As Object, e As EventArgs)
    End Sub


    Private Sub cmbServer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbServer.SelectedIndexChanged
    End Sub

    Private Sub cmb_database_DropDown(sender As Object, e As EventArgs) Handles cmb_database.DropDown
        load_Database()
    End Sub

    Private Sub Button5_Click_1(sender As Object, e As EventArgs) Handles Button5.Click
        Dim fs As New frm_select_time
        If fs.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Adds the picker's display text as the time entry; duplicate times are not checked.
            Me.lst_timing.Items.Add(fs.DateTimePicker1.Text)
        End If

    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Me.lst_timing.Items.Remove(Me.lst_timing.SelectedItem)
    End Sub

    Private Sub btn_path_Click(sender As Object, e As EventArgs) Handles btn_path.Click
        Dim folder As New FolderBrowserDialog
        If folder.ShowDialog = DialogResult.OK Then
            If Not IsNothing(folder.SelectedPath) Then
                Me.txt_path.Text = folder.SelectedPath
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies the saved connection into con and returns True only when it has a non-empty server
    ''' name. Errors are shown but not logged, and the result is False.
    ''' </summary>
    Public Function Load_Connection_File() As Boolean

        Try
            Dim saved_connection As MyRegistery.SolviLorConnection = New MyRegistery().Get_Connection(False, Nothing)
            If IsNothing(saved_connection.Server_Name) = False Then
                If saved_connection.Server_Name <> "" Then
                    Me.con = New Connection_details()
                    Me.con.servername = saved_connection.Server_Name
                    Me.con.databasename = saved_connection.Database_Name
                    Me.con.password = saved_connection.Password
                    Me.con.userid = saved_connection.User
                    Me.con.license_type = saved_connection.License_Type
                    Return True
                Else
                    Return False
                End If
            End If
            Return False
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return False
    End Function

    Private Sub btn_pick_connection_Click(sender As Object, e As EventArgs) Handles btn_pick_connection.Click
        ' Any error while filling the controls is skipped, and the next line still runs.
        On Error Resume Next
        If Load_Connection_File() Then
            If IsNothing(Me.con) = False Then
                ' Setting the server, password and user text raises Connection_Changed through
                ' their TextChanged handlers.
                Me.cmbServer.Text = Me.con.servername
                Me.cmb_database.Text = Me.con.databasename
                Me.txt_password.Text = Me.con.password
                Me.txt_user_id.Text = Me.con.userid
                ' Maps the saved license code to a list position: "RETA" to 1, "REST" to 2, and
                ' anything else to 0.
                Select Case Me.con.license_type
                    Case "RETA"
                        Me.cmb_system_type_id.SelectedIndex = 1
                    Case "REST"
                        Me.cmb_system_type_id.SelectedIndex = 2
                    Case Else
                        Me.cmb_system_type_id.SelectedIndex = 0
                End Select
            End If
        End If
    End Sub
End Class
