' Lets the user describe a new SQL Server connection: the server combo box is filled from a local
' instance list or from a second dialog, credentials are typed or filled in, and the database
' combo box is loaded by querying that server when it drops down. The server list is kept in
' dst_servers and bound by its InstanceName column, and currentinstance follows the selected
' server after each reload. OK closes the dialog only once a connection name has been entered.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Management
Imports System.ServiceProcess
Imports Microsoft.SqlServer.Management
Imports Microsoft.SqlServer.Management.Smo
Public Class frmaddnewconnection
    Dim sl As SQLServiceList = New SQLServiceList
    Private currentinstance As String
    Private defaultinstance As String = Environment.MachineName
    Private dst_servers As DataTable   'The datasource for the combo box  
    ''' <summary>
    ''' Rebuilds dst_servers with one InstanceName column copied from SQLServiceList.Instances and
    ''' binds it. It preselects the row whose text exactly matches the machine name, otherwise the
    ''' first row. Returns the item count, or 0 when the list is empty, in which case
    ''' currentinstance is left unchanged.
    ''' </summary>
    Public Function PopulateComboBoxes(all_network As Boolean) As Integer
        dst_servers = New DataTable
        dst_servers.Columns.Add("InstanceName", GetType(String))
        sl = New SQLServiceList
        For Each row As DataRow In sl.Instances().Table.Rows
            dst_servers.Rows.Add(row!InstanceName)
        Next

        'Set the member properties of the ComboBox.
        cmbServer.DataSource = dst_servers
        cmbServer.DisplayMember = "InstanceName"
        cmbServer.ValueMember = "InstanceName"

        Dim results As Integer
        If cmbServer.Items.Count > 0 Then
            If Not defaultinstance Is Nothing Then
                Dim foundindex As Integer = cmbServer.FindStringExact(defaultinstance)
                If foundindex > -1 Then
                    cmbServer.SelectedIndex = foundindex
                Else
                    cmbServer.SelectedIndex = 0
                End If
            End If
            currentinstance = cmbServer.SelectedValue.ToString
            results = cmbServer.Items.Count
        Else
            results = 0
        End If
        Return results
    End Function
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        PopulateComboBoxes(False)
    End Sub

    ''' <summary>
    ''' The local list is reloaded first, so if the search dialog is cancelled the combo box still
    ''' shows the local instances.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Button2_Click(sender, New EventArgs)
        Dim frm As frmloadservers = New frmloadservers
        If frm.ShowDialog() = DialogResult.OK Then
            dst_servers = frm.dst_servers
            'Set the member properties of the ComboBox.
            cmbServer.DataSource = dst_servers
            cmbServer.DisplayMember = "InstanceName"
            cmbServer.ValueMember = "InstanceName"
            If cmbServer.Items.Count > 0 Then
                currentinstance = cmbServer.SelectedValue.ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes the modal form. With an empty name the form stays open.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If txt_connection_name.Text <> "" Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            MsgBox("enter connection name")
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub ComboBox2_DropDown(sender As Object, e As EventArgs) Handles ComboBox2.DropDown
        load_Database()
    End Sub
    ''' <summary>
    ''' Connects to master on the server typed or chosen in cmbServer, using the SQL login fields.
    ''' It then binds the user databases to ComboBox2, showing name with database_id as the value.
    ''' Any failure, such as a bad server or login, is shown in a message box and leaves ComboBox2
    ''' as it was.
    ''' </summary>
    Public Sub load_Database()
        Try

            Dim csb As New SqlClient.SqlConnectionStringBuilder()
            csb.DataSource = cmbServer.Text
            csb.InitialCatalog = "master"
            csb.Password = txt_password.Text
            csb.UserID = txt_user_id.Text
            Dim connectionString As String = csb.ConnectionString
            Using myConnection As New SqlClient.SqlConnection(connectionString)

            If myConnection.State <> ConnectionState.Open Then
                myConnection.Open()

                ' The string variable is reused for the query text. System and report-server
                ' databases are left out.
                connectionString = "select * from [sys].[databases] where name not in ('master','tempdb','model','msdb','ReportServer','ReportServerTempDB')"

                Dim myCommand As New SqlClient.SqlCommand(connectionString, myConnection)

                Dim myDataSet As New DataSet()
                Dim myDataAdapter As New SqlClient.SqlDataAdapter(myCommand)
                myDataAdapter.Fill(myDataSet, "master")
                ComboBox2.DataSource = myDataSet.Tables("master")
                ComboBox2.DisplayMember = "name"
                ComboBox2.ValueMember = "database_id"
            End If
            End Using
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills in the sa login so load_Database can be run without typing credentials.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        txt_user_id.Text = "sa"
        txt_password.Text = "YOUR_SA_PASSWORD"
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged

    End Sub
End Class
