Imports System.Data.OleDb
Imports Microsoft.SqlServer.Management.Common
Imports Microsoft.SqlServer.Management.Smo
Imports System.IO

Imports System.Data
Imports System.Data.SqlClient

Public Class frm_server
    ''' <summary>
    ''' Replaced with a fresh instance on every PopulateComboBoxes call, so the instance list is
    ''' re-read each time.
    ''' </summary>
    Dim sl As New SQLServiceList
    Dim currentinstance As String
    Dim defaultinstance As String = Environment.MachineName


    ''' <summary>
    ''' One-column table (InstanceName) bound to cmbServer; PopulateComboBoxes rebuilds it and
    ''' Button3_Click swaps in the loader dialog's table.
    ''' </summary>
    Dim dst_servers As DataTable

    ''' <summary>
    ''' Copies each instance name into dst_servers, binds it, then selects the row matching the
    ''' machine name or else row 0. When the list is empty no Return runs, so the Integer default 0
    ''' comes back.
    ''' </summary>
    Public Function PopulateComboBoxes(all_network As Boolean) As Integer
        dst_servers = New DataTable
        dst_servers.Columns.Add("InstanceName", GetType(String))


        sl = New SQLServiceList
        For Each r As DataRow In sl.Instances.Table.Rows

            dst_servers.Rows.Add(r("InstanceName"))
        Next
        cmbServer.DisplayMember = "InstanceName"
        cmbServer.ValueMember = "InstanceName"
        cmbServer.DataSource = dst_servers


        If cmbServer.Items.Count > 0 Then

            ' If defaultinstance were Nothing the binding's own selection is left in place.
            If defaultinstance IsNot Nothing Then
                Dim i As Integer = cmbServer.FindStringExact(defaultinstance)
                If i > -1 Then
                    cmbServer.SelectedIndex = i
                Else
                    cmbServer.SelectedIndex = 0
                End If
            End If

            ' Records the chosen name only when at least one row exists, because SelectedValue is
            ' set only then.
            currentinstance = cmbServer.SelectedValue.ToString
            Return cmbServer.Items.Count
        End If

    End Function
    Private Sub frm_welcome_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing is always cancelled here; on Yes the whole wizard ends by closing Form1 instead
        ' of this form.
        e.Cancel = True

        Dim result As MsgBoxResult = MsgBox("Are you sure ,you want to cancel installing application?", MsgBoxStyle.YesNo)
        If result = MsgBoxResult.Yes Then
            Form1.Close()

        Else
        End If
    End Sub
    ''' <summary>
    ''' Builds one list from two sources, network servers found by SMO and local instances named in
    ''' the registry, skipping duplicates. Each source has its own Try, so a failure in the first
    ''' still lets the registry part run.
    ''' </summary>
    Private Sub LoadSQLServers(sqlCombo As ComboBox)
        Me.Cursor = Cursors.WaitCursor
        Dim list As New List(Of String)
        Try

            ' Reference to the SMO Application namespace and imports it at the top 
            ' of the class file (#Import Microsoft.SqlServer.Management.Smo)
            ' add a reference to Microsoft.SqlServer.Smo Namespace
            ' add a reference to Microsoft.SQLServer.ConnectionInfo Namespace

            Dim dt As DataTable = Microsoft.SqlServer.Management.Smo.SmoApplication.EnumAvailableSqlServers()
            If dt.Rows.Count > 0 Then
                For Each row As DataRow In dt.Rows
                    If Not list.Contains(row("Name").ToString) Then list.Add(row("Name").ToString)

                Next
            End If
        Catch ex As Exception

            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
        End Try

        Try

            ' To query the registry to find out what instances of SQL Server are 
            ' running locally, you will need to create a reference to the 
            ' Microsoft.win32.registry namespace (#Imports Microsoft.win32.registry)

            Dim instances As String() = DirectCast(My.Computer.Registry.LocalMachine _
        .OpenSubKey("SOFTWARE\Microsoft\Microsoft SQL Server").GetValue("InstalledInstances"), String())

            If Not IsNothing(instances) Then
                If instances.Length > 0 Then
                    ' The default instance MSSQLSERVER is addressed by the bare machine name,
                    ' named ones as MACHINE\NAME; on machine PC1, entries MSSQLSERVER and
                    ' SQLEXPRESS give PC1 and PC1\SQLEXPRESS.
                    For Each instance As String In instances

                        If instance = "MSSQLSERVER" Then
                            If Not list.Contains(Environment.MachineName) Then list.Add(Environment.MachineName)
                        Else
                            If Not list.Contains(Environment.MachineName & "\" & instance) Then list.Add(Environment.MachineName & "\" & instance)

                        End If
                    Next
                End If
            End If

            ' Guarantees the combo offers at least the local computer name when nothing was found.
            If list.Count = 0 Then list.Add(My.Computer.Name)
        Catch ex As Exception

            Me.Cursor = Cursors.Default

            MsgBox(ex.Message)
        Finally

            ' Runs on success and on failure, so the cursor is restored and the combo is bound to
            ' whatever the list holds.
            Me.Cursor = Cursors.Default
            sqlCombo.DataSource = list
        End Try

    End Sub

    ''' <summary>
    ''' Fills ComboBox2 with the server's user databases, using the typed server and current
    ''' credentials against master; system databases and the report server pair are filtered out by
    ''' name.
    ''' </summary>
    Public Sub load_Database()
        Try
            Dim connectionstring As String = Build_Connection_String(cmbServer.Text, "master")




            Using cn As New SqlClient.SqlConnection
            cn.ConnectionString = connectionstring
            ' A freshly created connection is Closed, so this branch runs and opens it.
            If cn.State <> ConnectionState.Open And cn.State <> ConnectionState.Connecting Then

                cn.Open()


                Dim sql As String = "select * from [sys].[databases] where name not in ('master','tempdb','model','msdb','ReportServer','ReportServerTempDB')"
                Dim sqlcommand As New SqlCommand(sql, cn)
                Dim sqldataset As New DataSet
                Dim sqladapter As New SqlDataAdapter(sqlcommand)
                sqladapter.Fill(sqldataset, "master")


                ComboBox2.DataSource = sqldataset.Tables("master")

                ComboBox2.DisplayMember = "name"
                ' Shows the name but keeps database_id as the value; the rest of the form reads
                ' ComboBox2.Text, so the name is what gets used.
                ComboBox2.ValueMember = "database_id"

            End If
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' CodeBase is a URI, so UriBuilder.Path gives an escaped path; unescaping turns sequences such
    ''' as %20 back into spaces before the file name is stripped.
    ''' </summary>
    Public Shared ReadOnly Property AssemblyDirectory() As String
        Get
            Dim codeBase As String = System.Reflection.Assembly.GetExecutingAssembly().CodeBase
            Dim u As New UriBuilder(codeBase)
            Return System.IO.Path.GetDirectoryName(Uri.UnescapeDataString(u.Path))
        End Get
    End Property

    ''' <summary>
    ''' Steps the wizard back to the agreement form.
    ''' </summary>
    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        frmagreement.Show()
        Me.Hide()

    End Sub


    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked Then
            ' With integrated security checked the user and password boxes are not needed;
            ' Build_Connection_String reads the same checkbox.
            grp_users.Enabled = False
        Else
            grp_users.Enabled = True
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        PopulateComboBoxes(False)

    End Sub

    Private Sub ComboBox2_DropDown(sender As Object, e As EventArgs) Handles ComboBox2.DropDown
        If rd_exist_database.Checked Then
            load_Database()

        End If

    End Sub
    Private Sub rd_new_database_CheckedChanged(sender As Object, e As EventArgs) Handles rd_new_database.CheckedChanged
        If rd_new_database.Checked Then
            ' Simple style turns the box into free text entry for a name that does not exist yet,
            ' prefilled with a default name.
            ComboBox2.DropDownStyle = ComboBoxStyle.Simple
            ComboBox2.Text = "solvilor_system"
        End If
    End Sub

    Private Sub rd_exist_database_CheckedChanged(sender As Object, e As EventArgs) Handles rd_exist_database.CheckedChanged
        If rd_exist_database.Checked Then
            ComboBox2.DropDownStyle = ComboBoxStyle.DropDown

        End If
    End Sub
    ''' <summary>
    ''' Written by Get_Connection_String; connect(False) opens this one.
    ''' </summary>
    Public Property Selected_Connection_String As String
    Public Selected_Database As String
    ''' <summary>
    ''' Always targets master on the chosen server; connect(True) opens it.
    ''' </summary>
    Public selected_master_connection_string As String
    ''' <summary>
    ''' Example: server PC1\SQLEXPRESS, database master, checkbox on gives Data
    ''' Source=PC1\SQLEXPRESS;Initial Catalog=master;Integrated Security=True.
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
    ''' Returns a string for the database to connect to first: master when a new database is to be
    ''' created, since it does not exist yet, otherwise the chosen database. It also refreshes
    ''' Selected_Database and the two stored connection strings as a side effect.
    ''' </summary>
    Public Function Get_Connection_String() As String
        Get_Connection_String = Nothing
        Selected_Database = ComboBox2.Text
        Dim my_db As String
        If rd_new_database.Checked Then
            my_db = "master"
        Else
            my_db = ComboBox2.Text

        End If

        If cmbServer.Text.Contains("@") Then

            Dim arr_server() As String = cmbServer.Text.Split("@")


            Dim server_ As String = arr_server(0)
            Dim file_addresse As String = arr_server(1)
            ' Keeps asking for an .mdf until the path exists and writes the chosen file back into
            ' cmbServer; on cancel the function returns Nothing and the stored strings keep their
            ' earlier values.
            Do Until File.Exists(file_addresse)

                Dim MyFileDialog As New OpenFileDialog
                MyFileDialog.Filter = "MDF Files|*.mdf"
                If MyFileDialog.ShowDialog() = DialogResult.OK Then
                    file_addresse = MyFileDialog.FileName
                    cmbServer.Text = server_ & "@" & file_addresse


                Else

                    MsgBox("database file does not exist")
                    Exit Function

                End If
            Loop
            Selected_Connection_String = "Data Source=" & server_ & ";AttachDbFilename=" & file_addresse & ";Integrated Security=True;Connect Timeout=30;User Instance=True"

            Get_Connection_String = Selected_Connection_String


        Else

            'we change it to master
            Get_Connection_String = Build_Connection_String(cmbServer.Text, my_db)
            ' Unlike the returned value, this one names the typed database even in new-database
            ' mode.
            Selected_Connection_String = Build_Connection_String(cmbServer.Text, Selected_Database)

            selected_master_connection_string = Build_Connection_String(cmbServer.Text, "master")

        End If

        ' Recomputed from the part before any @, so the attached-file case also gets a master
        ' string.
        selected_master_connection_string = Build_Connection_String(cmbServer.Text.Split("@"c)(0), "master")
    End Function
    ''' <summary>
    ''' Opens and disposes a connection built from Get_Connection_String; any exception, including
    ''' an empty string after a cancelled file prompt, yields False.
    ''' </summary>
    Public Function Test_Connection() As Boolean

        Try

            Dim Connectionstring As String = Get_Connection_String()
            Dim conn As New SqlClient.SqlConnection
            conn.ConnectionString = Connectionstring
            If conn.State <> ConnectionState.Open And conn.State <> ConnectionState.Connecting Then
                conn.Open()

                conn.Dispose()
                Return True
            Else
                Return False

            End If
        Catch ex As Exception
            Return False

        End Try

    End Function
    ''' <summary>
    ''' Reports only the first empty field, in this order; the login fields are checked only when
    ''' integrated security is off.
    ''' </summary>
    Public Function Check_Value() As Boolean
        If cmbServer.Text = "" Then
            MsgBox("Please,enter server name")
            Return False
        ElseIf ComboBox2.Text = "" Then
            MsgBox("Please,enter database name")
            Return False
        ElseIf CheckBox1.Checked = False Then
            If txt_user_id.Text = "" Then
                MsgBox("Please,enter login user name")
                Return False
            ElseIf txt_password.Text = "" Then
                MsgBox("Please,enter login user password")
                Return False
            End If
        End If
        Return True

    End Function
    Private Sub btn_next_Click(sender As Object, e As EventArgs) Handles btn_next.Click

        ' Order matters: check_used_Database also fills the stored connection strings before
        ' Test_Connection rebuilds and opens one.
        If Check_Value() = True Then

            If check_used_Database() = True Then
                If Test_Connection() = True Then

                    ' New database goes through the modal apply wizard, and this form hides only
                    ' on OK; an existing database moves straight on to frmcreatefiles.
                    If rd_new_database.Checked Then


                        Dim wizard As New frm_apply_wizard
                        Dim dr As DialogResult = wizard.ShowDialog()
                        If dr = DialogResult.OK Then
                            Me.Hide()

                        Else
                            Me.Show()
                        End If
                    Else
                        frmcreatefiles.Show()
                        Me.Hide()

                    End If

                    ' In client mode the chosen server, database and login are registered as a
                    ' saved connection, read through the default form instance frmserver.
                    If frmwelcome.rd_client.Checked Then
                        frm_conn.Add_New_Connection("Grapes Solution", frmserver.cmbServer.Text, frmserver.ComboBox2.Text, frmserver.txt_user_id.Text, frmserver.txt_password.Text, Application.ProductVersion, "REST", frmcreatefiles.TextBox1.Text, True)

                    End If
                Else
                    MsgBox("Connection Faild")
                End If


            Else
            End If

        End If

    End Sub


    ''' <summary>
    ''' True opens the master string, False the selected-database string; both must already be set
    ''' by Get_Connection_String. The caller owns the returned connection, and on a SqlException it
    ''' returns Nothing after showing the message.
    ''' </summary>
    Public Function connect(ByVal master As Boolean) As SqlConnection
        connect = Nothing
        Dim agree As Boolean = True

        Try
            Dim Connection As SqlConnection = New SqlClient.SqlConnection
            Select Case master
                Case agree
                    Connection.ConnectionString = selected_master_connection_string

                Case Else
                    Connection.ConnectionString = Selected_Connection_String
            End Select

            If Connection.State <> ConnectionState.Open And Connection.State <> ConnectionState.Connecting Then
                Connection.Open()
                connect = Connection
            End If

        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

    End Function
    Public Function check_used_Database() As Boolean


        Try
            ' Called for its side effect: it sets selected_master_connection_string and
            ' Selected_Connection_String, which connect(True) reads next. Without this call connect
            ' would use whatever strings an earlier call left.
            Dim selected_connection_string As String = Get_Connection_String()

            ' Batch of two queries sharing @dbname: databases with that name, and files in
            ' sys.master_files whose logical name or owning database matches.
            Dim sql_databasename_logicalfilename As String = "select name as DatabaseName ,name as LogicalFileName from [sys].[databases] where name in (@dbname)" & ";SELECT DB_NAME(database_id) AS DatabaseName, name AS LogicalFileName, physical_name AS PhysicalFileName FROM sys.master_files AS mf where  name =@dbname or DB_NAME(database_id)=@dbname"

            Using conn As SqlConnection = Me.connect(True)


            Dim sqlcommand As New SqlCommand(sql_databasename_logicalfilename, conn)
            sqlcommand.Parameters.AddWithValue("@dbname", ComboBox2.Text)
            Dim sqldataset As New DataSet
            Dim sqladapter As New SqlDataAdapter(sqlcommand)
            ' Filling under the name master yields two tables; merging the second into the first
            ' means a match in either query counts below.
            sqladapter.Fill(sqldataset, "master")
            sqldataset.Tables(0).Merge(sqldataset.Tables(1), True)
            sqldataset.AcceptChanges()

            If sqldataset.Tables.Count > 0 Then

                ' A match blocks new-database mode and confirms existing-database mode; no match
                ' does the reverse. If connect returned Nothing, Fill throws and the Catch leaves
                ' the Boolean default False.
                If sqldataset.Tables(0).Rows.Count > 0 Then


                    If rd_new_database.Checked Then
                        MsgBox("Database name already exist in server" & " [" & cmbServer.Text & "]")
                        Return False

                    Else
                        If rd_new_database.Checked = True Then


                            Return False


                        Else
                            Return True


                        End If
                    End If

                Else
                    If rd_exist_database.Checked Then
                        MsgBox("Database name does not exist in server" & " [" & cmbServer.Text & "]")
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
            MsgBox(ex.Message)
        End Try
    End Function


    Private Sub frm_server_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode

            ' Enter is swallowed; Escape acts as the Cancel button.
            Case Is = Keys.Enter
            Case Is = Keys.Escape
                btn_cancel_Click(sender, New EventArgs)

        End Select
    End Sub

    Private Sub frm_server_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Shown runs after Load and overwrites this with the stored instance_name.
        cmbServer.Text = My.Computer.Name
    End Sub

    Private Sub frm_server_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        PopulateComboBoxes(False)
        cmbServer.Text = instance_name
    End Sub

    Private Sub frm_server_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Client mode may only use an existing database, otherwise only a new one; setting Checked
        ' fires the handlers that set ComboBox2's style.
        If frmwelcome.rd_client.Checked Then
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
        txt_user_id.Text = "sa"
        txt_password.Text = "<sa_password>"
    End Sub

    Private Sub cmbServer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbServer.SelectedIndexChanged
        ' Keeps instance_name current so Shown and Button3_Click can restore the choice.
        instance_name = cmbServer.Text
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim f As New frmloadservers
        If f.ShowDialog() = DialogResult.OK Then
            dst_servers = f.dst_servers
            ' Saved first because rebinding the DataSource can change the selection and fire
            ' cmbServer_SelectedIndexChanged, overwriting instance_name.
            Dim saved_instance As String = instance_name
            cmbServer.DataSource = dst_servers
            cmbServer.DisplayMember = "InstanceName"
            cmbServer.ValueMember = "InstanceName"
            If mycon.IsNull(saved_instance, "") <> "" Then
                cmbServer.Text = saved_instance
            End If
        End If

    End Sub

    Private Sub grp_new_database_Enter(sender As Object, e As EventArgs) Handles grp_new_database.Enter

    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged

    End Sub
End Class
