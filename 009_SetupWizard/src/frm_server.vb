' Lets the user pick a SQL Server instance, a login and a new or existing database for the
' install, verifies the choice, then opens the next wizard form. The server list comes from
' PopulateComboBoxes or from the frmloadservers dialog. Every connection string comes from
' Build_Connection_String, which reads the login controls. Get_Connection_String fills three
' public fields that connect reads, so it must run before connect. btn_next_Click runs
' Check_Value, check_used_Database and Test_Connection in that order and stops at the first False.
Imports System.Data.SqlClient
Imports Microsoft.SqlServer.Management.Common
Imports Microsoft.SqlServer.Management.Smo
Imports System.ServiceProcess


Public Class frm_server
    ''' <summary>
    ''' Replaced by a new SQLServiceList on every PopulateComboBoxes call, so the instance list is
    ''' fresh each time.
    ''' </summary>
    Dim sl As New SQLServiceList
    Dim currentinstance As String
    ''' <summary>
    ''' Machine name, used to preselect the local default instance when it appears in the list.
    ''' </summary>
    Dim defaultinstance As String = System.Environment.MachineName

    ''' <summary>
    ''' Current binding source of cmbServer; PopulateComboBoxes and Button3_Click each replace it
    ''' with a one-column InstanceName table.
    ''' </summary>
    Dim dst_servers As DataTable
    ''' <summary>
    ''' Copies each InstanceName into a new table and binds it, preselecting the entry that exactly
    ''' matches the machine name, else the first. Returns the number of entries, or 0 when none are
    ''' found, in which case nothing is selected.
    ''' </summary>
    Function PopulateComboBoxes(ByVal all_network As Boolean) As Integer
        dst_servers = New DataTable
        dst_servers.Columns.Add("InstanceName", GetType(String))
        sl = New SQLServiceList
        Dim ret As Integer
        For Each si As DataRow In sl.Instances.Table.Rows
            dst_servers.Rows.Add({si("InstanceName")})
        Next


        cmbServer.DataSource = dst_servers
        cmbServer.DisplayMember = "InstanceName"
        cmbServer.ValueMember = "InstanceName"
        If cmbServer.Items.Count > 0 Then
            If defaultinstance IsNot Nothing Then
                Dim ind As Integer = cmbServer.FindStringExact(defaultinstance)
                If ind > -1 Then
                    cmbServer.SelectedIndex = ind
                Else
                    cmbServer.SelectedIndex = 0
                End If

            End If
            currentinstance = cmbServer.SelectedValue.ToString
            ret = cmbServer.Items.Count
        End If
        Return ret
    End Function
    Private Sub frm_welcome_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The close is always cancelled here; only a Yes closes Form1 instead.
        e.Cancel = True
        If MsgBox("Are you sure ,you want to cancel installing application?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Form1.Close()
        End If
    End Sub
    ''' <summary>
    ''' Merges servers from the network enumeration with instances from the local registry, skipping
    ''' duplicates, and binds the result to sqlCombo.
    ''' </summary>
    Private Sub LoadSQLServers(ByVal sqlCombo As ComboBox)

        Me.Cursor = Cursors.WaitCursor
        Dim computerList As New List(Of String)


        Dim dt As DataTable

        Try

            ' An enumeration failure shows its message but does not stop the registry step below.
            dt = SmoApplication.EnumAvailableSqlServers

            If dt.Rows.Count > 0 Then
                For Each dr As DataRow In dt.Rows

                    If Not computerList.Contains(dr.Item("Name").ToString) Then
                        computerList.Add(dr.Item("Name").ToString)
                    End If
                Next
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
        End Try


        Try

            ' instance to show alternative instance if the machine name ie localhost is not working; eg machinename\SQLEXPRESS
            Dim regkey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Microsoft SQL Server")
            Dim regvalue As String()

            ' When the registry key is absent, OpenSubKey returns Nothing and this call throws;
            ' the Catch below reports it and the Finally still binds whatever was collected.
            regvalue = regkey.GetValue("InstalledInstances")

            If Not IsNothing(regvalue) Then
                If regvalue.Length > 0 Then
                    For Each re In regvalue

                        ' The default instance is reached by the bare machine name, named ones as
                        ' machine\name; e.g. InstalledInstances {"MSSQLSERVER","SQLEXPRESS"} on
                        ' PC1 adds PC1 and PC1\SQLEXPRESS.
                        Select Case re
                            Case "MSSQLSERVER"
                                If Not computerList.Contains(Environment.MachineName) Then
                                    computerList.Add(Environment.MachineName)
                                End If


                            Case Else

                                If Not computerList.Contains(Environment.MachineName & "\" & re) Then
                                    computerList.Add(Environment.MachineName & "\" & re)
                                End If

                        End Select

                    Next

                End If

            End If

            ' Falls back to the computer name so the list is never left empty.
            If computerList.Count = 0 Then
                computerList.Add(My.Computer.Name)
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
            ' Finally still runs after Exit Sub, so the combo is bound even on error.
            Exit Sub
        Finally
            Me.Cursor = Cursors.Default
            sqlCombo.DataSource = computerList
        End Try


    End Sub

    ''' <summary>
    ''' Lists user databases on the chosen server, leaving out system and report-server databases.
    ''' It connects to master with the current login settings and binds name for display and
    ''' database_id as the value.
    ''' </summary>
    Public Sub load_Database()
        Try

            Dim con As String = Build_Connection_String(cmbServer.Text, "master")
            Using sqlconnectionSQL As New SqlClient.SqlConnection
            sqlconnectionSQL.ConnectionString = con

            If (sqlconnectionSQL.State <> ConnectionState.Open And sqlconnectionSQL.State <> ConnectionState.Connecting) Then
                sqlconnectionSQL.Open()
                con = "select * from [sys].[databases] where name not in ('master','tempdb','model','msdb','ReportServer','ReportServerTempDB')"
                Dim sqlcommandSQL As New SqlClient.SqlCommand(con, sqlconnectionSQL)
                Dim DS As New DataSet
                Dim adapter As New SqlClient.SqlDataAdapter(sqlcommandSQL)
                adapter.Fill(DS, "master")
                ComboBox2.DataSource = DS.Tables("master")
                ComboBox2.DisplayMember = "name"
                ComboBox2.ValueMember = "database_id"
            End If
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Public Shared ReadOnly Property AssemblyDirectory() As String
        Get
            ' CodeBase is a file URI; UnescapeDataString turns escapes such as %20 back into
            ' spaces before the directory part is taken.
            Dim codeBase As String = System.Reflection.Assembly.GetExecutingAssembly().CodeBase
            Dim builder As New UriBuilder(codeBase)
            Dim path As String = Uri.UnescapeDataString(builder.Path)
            Return System.IO.Path.GetDirectoryName(path)
        End Get
    End Property
    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        frmagreement.Show()
        Me.Hide()
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        ' Integrated security ignores the user name and password in Build_Connection_String, so
        ' their group is disabled.
        If CheckBox1.Checked = True Then
            grp_users.Enabled = False
        Else
            grp_users.Enabled = True
        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        PopulateComboBoxes(False)
    End Sub

    ''' <summary>
    ''' Database names are only listed when attaching to an existing database, and they are reloaded
    ''' on each drop-down.
    ''' </summary>
    Private Sub ComboBox2_DropDown(sender As Object, e As EventArgs) Handles ComboBox2.DropDown
        If rd_exist_database.Checked = True Then
            load_Database()
        End If
    End Sub


    Private Sub rd_new_database_CheckedChanged(sender As Object, e As EventArgs) Handles rd_new_database.CheckedChanged
        If rd_new_database.Checked = True Then
            ' A new database needs a typed name, so the list is turned into a plain text box
            ' prefilled with a default name.
            ComboBox2.DropDownStyle = ComboBoxStyle.Simple
            ComboBox2.Text = "grapes_system"
        End If
    End Sub

    Private Sub rd_exist_database_CheckedChanged(sender As Object, e As EventArgs) Handles rd_exist_database.CheckedChanged
        If rd_exist_database.Checked = True Then
            ComboBox2.DropDownStyle = ComboBoxStyle.DropDown
        End If
    End Sub
    ''' <summary>
    ''' These three are set by Get_Connection_String and read by connect.
    ''' </summary>
    Public Selected_Connection_String As String
    Public Selected_Database As String
    Public selected_master_connection_string As String
    ''' <summary>
    ''' Windows authentication when CheckBox1 is checked, otherwise SQL login with the text boxes'
    ''' values.
    ''' </summary>
    Private Function Build_Connection_String(server As String, database As String) As String
        Dim csb As New SqlConnectionStringBuilder
        csb.DataSource = server
        csb.InitialCatalog = database
        If CheckBox1.Checked Then
            csb.IntegratedSecurity = True
        Else
            csb.UserID = txt_user_id.Text
            csb.Password = txt_password.Text
        End If
        Return csb.ConnectionString
    End Function
    ''' <summary>
    ''' Returns a string that targets master when a new database is to be created, since it does not
    ''' exist yet, else the chosen database. Example: server PC1, new database grapes_system gives
    ''' Initial Catalog=master, while Selected_Connection_String gets Initial Catalog=grapes_system.
    ''' </summary>
    Public Function Get_Connection_String() As String
        Dim con As String = Nothing
        Selected_Database = ComboBox2.Text
        Dim database_for_con As String
        If rd_new_database.Checked = True Then
            database_for_con = "master"
        Else
            database_for_con = ComboBox2.Text
        End If

        con = Build_Connection_String(cmbServer.Text, database_for_con)
        Selected_Connection_String = Build_Connection_String(cmbServer.Text, Selected_Database)
        selected_master_connection_string = Build_Connection_String(cmbServer.Text, "master")

        Return con
    End Function
    ''' <summary>
    ''' Any exception, such as a wrong login or an unreachable server, yields False; the caller
    ''' shows the failure message.
    ''' </summary>
    Public Function Test_Connection() As Boolean
        Dim result As Boolean
        Try

            Dim con As String = Get_Connection_String()
            Dim sqlconnectionSQL As New SqlClient.SqlConnection
            sqlconnectionSQL.ConnectionString = con

            If (sqlconnectionSQL.State <> ConnectionState.Open And sqlconnectionSQL.State <> ConnectionState.Connecting) Then
                sqlconnectionSQL.Open()
                sqlconnectionSQL.Dispose()
                result = True
            Else
                result = False
            End If
        Catch ex As Exception
            result = False
        End Try

        Return result
    End Function
    Public Function Check_Value() As Boolean

        ' Checks run in order and the first blank field shows its message and returns False.
        If cmbServer.Text = "" Then MsgBox("Please,enter server name") : Return False
        If ComboBox2.Text = "" Then MsgBox("Please,enter database name") : Return False


        ' User name and password are required only for SQL login.
        If CheckBox1.Checked = False Then
            If txt_user_id.Text = "" Then MsgBox("Please,enter login user name") : Return False
            If txt_password.Text = "" Then MsgBox("Please,enter login user password") : Return False
        End If


        Return True
    End Function

    Private Sub btn_next_Click(sender As Object, e As EventArgs) Handles btn_next.Click
        If Check_Value() = True Then
            If check_used_Database() = True Then
                If Test_Connection() = True Then
                    ' A new database goes through the modal apply wizard; this form hides only
                    ' when that dialog returns OK.
                    If rd_new_database.Checked = True Then
                        Dim frm As New frm_apply_wizard
                        If Not frm.ShowDialog() = DialogResult.OK Then
                            Me.Show()
                        Else
                            Me.Hide()
                        End If

                    Else

                        frmcreatefiles.Show()
                        Me.Hide()
                    End If
                    ' Runs after either branch and reads the values through the frmserver and
                    ' frmcreatefiles form references.
                    If frmwelcome.rd_client.Checked = True Then 'add new connetion for client installation only
                        frm_conn.Add_New_Connection("Grapes", frmserver.cmbServer.Text, frmserver.ComboBox2.Text, frmserver.txt_user_id.Text, frmserver.txt_password.Text, My.Application.Info.Version.ToString, "REST", frmcreatefiles.TextBox1.Text, True)
                    End If
                Else
                    MsgBox("Connection Faild")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens a connection from the master or the selected-database string. On a SqlException it
    ''' shows the message and returns Nothing.
    ''' </summary>
    Function connect(ByVal master As Boolean) As SqlClient.SqlConnection
        Try

            Dim sqlconnectionSQL As New SqlClient.SqlConnection
            With sqlconnectionSQL
                Select Case master
                    Case True
                        .ConnectionString = selected_master_connection_string
                    Case Else
                        .ConnectionString = Selected_Connection_String
                End Select
                If (.State <> ConnectionState.Open And .State <> ConnectionState.Connecting) Then
                    .Open()
                    connect = sqlconnectionSQL
                End If
            End With
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Looks the typed name up both as a database and as a database file name or owner, so a new
    ''' name clashing with a file's logical name is rejected too. With rows: new mode fails and
    ''' existing mode passes; with none: existing mode fails and new mode passes.
    ''' </summary>
    Function check_used_Database() As Boolean
        Try
            ' Called only to fill the fields that connect(True) needs.
            Get_Connection_String()
            Dim get_Database As String
            Using sqlconnectionSQL As SqlClient.SqlConnection = connect(True)

            get_Database = "select name as DatabaseName ,name as LogicalFileName from [sys].[databases] where name in (@database_name);" & "SELECT DB_NAME(database_id) AS DatabaseName, name AS LogicalFileName, physical_name AS PhysicalFileName FROM sys.master_files AS mf where  name =@database_name or DB_NAME(database_id)=@database_name"

            Dim sqlcommandSQL As SqlClient.SqlCommand
            sqlcommandSQL = New SqlClient.SqlCommand(get_Database, sqlconnectionSQL)
            sqlcommandSQL.Parameters.AddWithValue("@database_name", ComboBox2.Text)
            Dim DS As New DataSet
            Dim adapter As New SqlClient.SqlDataAdapter(sqlcommandSQL)
            adapter.Fill(DS, "master")
            ' Rows from the file query are merged into the first table, so a match in either query
            ' counts as found.
            DS.Tables(0).Merge(DS.Tables(1), True)
            DS.AcceptChanges()


            If DS.Tables.Count > 0 Then
                If DS.Tables(0).Rows.Count > 0 Then

                    If rd_new_database.Checked = True Then
                        MsgBox("Database name already exist in server [" & cmbServer.Text & "]")
                        Return False
                    Else
                        If rd_new_database.Checked = True Then
                            Return False
                        Else
                            Return True
                        End If

                    End If


                Else
                    If rd_exist_database.Checked = True Then
                        MsgBox("Database name does not exist in server [" & cmbServer.Text & "]")
                        Return False
                    Else
                        Return True
                    End If

                End If
            Else
                Return True
            End If
            End Using

        Catch ex As Exception
            ' A failed connect also lands here, because filling with no connection throws; the
            ' function then returns False.
            MsgBox(ex.Message)

        End Try
        Return False
    End Function
    Private Sub frm_server_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
            ' Escape acts like the cancel button, going back to the agreement form; Enter does
            ' nothing.
            Case Keys.Escape
                btn_cancel_Click(sender, New System.EventArgs)
            Case Else
        End Select
    End Sub

    Private Sub frm_server_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Shown repopulates the list afterwards, which may replace this text with the bound
        ' selection.
        cmbServer.Text = My.Computer.Name
    End Sub

    Private Sub frm_server_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        PopulateComboBoxes(False)

    End Sub
    Private Sub frm_server_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Client installs may only use an existing database, others only create a new one. Setting
        ' Checked fires the radio handlers that set ComboBox2's style.
        If frmwelcome.rd_client.Checked = True Then
            rd_exist_database.Visible = True
            rd_exist_database.Checked = True
            rd_new_database.Visible = False
        Else
            rd_new_database.Visible = True
            rd_new_database.Checked = True
            rd_exist_database.Visible = False
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Setup_SQLServer()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Fills the SQL login fields with the sa account and a fixed password, so Check_Value then
        ' finds both filled.
        txt_user_id.Text = "sa"
        txt_password.Text = "YOUR_SA_PASSWORD"
    End Sub

    Private Sub cmbServer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbServer.SelectedIndexChanged
        ' Keeps the typed or selected server so Button3_Click can restore it after rebinding.
        instance_name = cmbServer.Text
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim frm As New frmloadservers
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            dst_servers = frm.dst_servers
            ' Saved before rebinding, because changing DataSource resets the selection and fires
            ' SelectedIndexChanged, which overwrites instance_name.
            Dim saved_instance As String = instance_name


            cmbServer.DataSource = dst_servers
            cmbServer.DisplayMember = "InstanceName"
            cmbServer.ValueMember = "InstanceName"
            If IsNull(saved_instance, "") <> "" Then
                cmbServer.Text = saved_instance
            End If
        End If
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged

    End Sub
End Class
