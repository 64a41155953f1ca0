' Holds the application's database connection settings in module-level structures and hands out
' opened SqlConnection objects built from them. load_connection_file fills con from the
' SolviLorConnection that MyRegistery returns, and Get_Connection and insert_log depend on con
' being filled first. head_quarter_info feeds Get_head_quarter_Connection the same way.
' Connections returned by the Get_ functions are already open, and the caller must close and
' dispose them. get_connection_details goes the other way, splitting a connection string into a
' Connection_details value, and Ping tests plain TCP reachability.
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports SelreFen
Imports SelreFen.MyRegistery

Module conn
    Public Remaining_License, company_name, branch_name As String
    ''' <summary>
    ''' Plain credentials bundle. When it is built by get_connection_details, license_type is left
    ''' unset.
    ''' </summary>
    Public Structure Connection_details
        Dim userid As String
        Dim password As String
        Dim servername As String
        Dim databasename As String
        Dim license_type As String
    End Structure
    Public body As New System.Text.StringBuilder()
    ''' <summary>
    ''' Read by Get_Connection on every call. Its servername stays Nothing until
    ''' load_connection_file succeeds.
    ''' </summary>
    Public con As New Connection_details
    Public current_zone_info As New Connection_details
    Public head_quarter_info As New Connection_details
    Private _selectedConnection As SolviLorConnection
    Public Sub sendmail()
        On Error Resume Next
        Exit Sub

    End Sub

    ''' <summary>
    ''' Writes one sys_emp_log row with an empty doc_ref and the running product version. The insert
    ''' runs through SqlDataAdapter.Fill, which executes the command and loads its empty result into
    ''' a throwaway DataSet. Errors are shown in a message box and not thrown, so callers cannot
    ''' tell whether the row was written. If con is not loaded, Get_Connection returns Nothing and
    ''' the failure is reported the same way.
    ''' </summary>
    Public Sub insert_log(ByVal description As String, ByVal emp_id As String)
        Dim cn As SqlConnection = Nothing
        Dim cmd As SqlCommand = Nothing
        Try


            cn = Get_Connection()
            Dim sql As String = "insert into sys_emp_log (doc_ref, emp_id, description, version) values (@doc_ref, @emp_id, @description, @version)"
            cmd = New SqlCommand(sql, cn)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@doc_ref", "")
            cmd.Parameters.Add("@emp_id", emp_id)
            cmd.Parameters.Add("@description", description)
            cmd.Parameters.Add("@version", Application.ProductVersion)
            Dim da As SqlDataAdapter = New SqlDataAdapter(cmd)
            Dim ds As DataSet = New DataSet()
            da.Fill(ds, "check_login_user")
            ' Clears every connection pool of the provider, not only this connection's, before
            ' closing.
            SqlConnection.ClearAllPools()
            cn.Close()
            cn.Dispose()
            cmd.Dispose()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        Finally
            ' Covers the failure path, where the Dispose calls inside the Try were skipped.
            If cmd IsNot Nothing Then cmd.Dispose()
            If cn IsNot Nothing Then cn.Dispose()
        End Try
    End Sub

    Property selectedConnection As SolviLorConnection
        Get
            Return _selectedConnection
        End Get
        Set(value As SolviLorConnection)
            _selectedConnection = value
        End Set
    End Property
    ''' <summary>
    ''' Returns True only when the stored server name is non-empty, after copying all five fields
    ''' into con. Otherwise selectedConnection is reset to an empty SolviLorConnection and the
    ''' result is False. After an exception the message is shown and the function ends without a
    ''' Return, which yields the Boolean default False.
    ''' </summary>
    Public Function load_connection_file() As Boolean

        Try
            selectedConnection = New SolviLorConnection
            selectedConnection = (New MyRegistery).Get_Connection(False, "REST")
            If Not IsNothing(selectedConnection.Server_Name) Then
                If IsNull(selectedConnection.Server_Name, "") <> "" Then
                    con = New Connection_details
                    With con
                        .servername = selectedConnection.Server_Name
                        .databasename = selectedConnection.Database_Name
                        .password = selectedConnection.Password
                        .userid = selectedConnection.User
                        .license_type = IsNull(selectedConnection.License_Type, "")
                    End With
                    Return True
                End If
            End If
            selectedConnection = New SolviLorConnection
            Return False
        Catch ex As Exception
            selectedConnection = New SolviLorConnection
            MessageBox.Show(ex.Message)

        End Try

    End Function
    ''' <summary>
    ''' Returns Nothing only when con has no server name. A fresh SqlConnection is always Closed, so
    ''' the State check always leads to Open. If Open fails, the message is shown and End stops the
    ''' whole process, so callers never get a failed connection back.
    ''' </summary>
    Public Function Get_Connection() As SqlConnection

        Dim cn As SqlConnection
        Try
            If Not IsNothing(con.servername) Then
                cn = New SqlConnection((New SqlConnectionStringBuilder With {.DataSource = con.servername, .InitialCatalog = con.databasename, .Password = con.password, .UserID = con.userid}).ConnectionString)
            Else
                Return Nothing
            End If
            If cn.State <> System.Data.ConnectionState.Open Then
                cn.Open()
                Return cn
            Else
                Return cn
            End If
        Catch ex As Exception
            cn.Dispose()
            MessageBox.Show(ex.Message)
            End
        End Try
        Return Nothing

    End Function
    ''' <summary>
    ''' The TcpClient(host, port) constructor connects synchronously. A failed name lookup or a
    ''' refused port throws and is reported as False. For example, Ping(server, 1433) is True only
    ''' if something accepts connections on port 1433.
    ''' </summary>
    Public Function Ping(ByVal server As String, ByVal port As Integer) As Boolean
        Try
            Dim tcpClient As System.Net.Sockets.TcpClient
            tcpClient = New System.Net.Sockets.TcpClient(server, port)
            Dim connected As Boolean = tcpClient.Connected
            tcpClient.Close()
            Return connected
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' SqlConnectionStringBuilder maps keyword synonyms, so a string that uses Data Source, Initial
    ''' Catalog or UID still fills servername, databasename and userid. A parse error returns
    ''' Nothing, which for this structure means a value whose fields are all Nothing.
    ''' </summary>
    Function get_connection_details(ByVal str As String) As Connection_details
        Try
            Dim connection_info As Connection_details
            connection_info = New Connection_details
            Dim M_ConnectionStringBuilder As New SqlClient.SqlConnectionStringBuilder(str)
            connection_info.password = M_ConnectionStringBuilder.Item("password")
            connection_info.servername = M_ConnectionStringBuilder.Item("server")
            connection_info.databasename = M_ConnectionStringBuilder.Item("database")
            connection_info.userid = M_ConnectionStringBuilder.Item("user id")
            Return connection_info
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Unlike Get_Connection, a failure to open is swallowed and Nothing is returned, so callers
    ''' must check the result.
    ''' </summary>
    Public Function Get_head_quarter_Connection() As SqlConnection
        Dim cn As New SqlConnection
        Try
            If Not IsNothing(head_quarter_info.servername) Then
                cn = New SqlConnection("Data Source=" & head_quarter_info.servername & ";Initial Catalog=" & head_quarter_info.databasename & ";Password=" & head_quarter_info.password & ";User Id=" & head_quarter_info.userid & ";")
            Else
                cn.Dispose()
                Return Nothing
            End If
            If cn.State <> System.Data.ConnectionState.Open Then
                cn.Open()
                Return cn
            Else
                Return cn
            End If

        Catch ex As Exception
            cn.Dispose()
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Opens a connection from a caller-supplied connection string. A Nothing string, or any
    ''' failure while parsing or opening, returns Nothing.
    ''' </summary>
    Public Function Get_str_Connection(ByVal st As String) As SqlConnection
        Dim cn As New SqlConnection
        Try
            If Not IsNothing(st) Then
                cn = New SqlConnection(st)
            Else
                cn.Dispose()
                Return Nothing
            End If
            If cn.State <> System.Data.ConnectionState.Open Then
                cn.Open()
                Return cn
            Else
                Return cn
            End If

        Catch ex As Exception
            cn.Dispose()
            Return Nothing
        End Try
    End Function

End Module
