' Collects a SQL Server name, database, user name and password for an upgrade, then checks the
' login before opening the upgrade wizard. Next runs Check_Value first, then Test_Connection, and
' shows frm_upgrade_wizard as a dialog only if both pass. connect builds the same connection
' string from the same fields but keeps the connection in the shared current_connection field for
' reuse. Cancel goes back to frmupgrade, and closing the window asks for confirmation.
Imports System.Data.SqlClient
Public Class frm_upgrade_process
    Private current_connection As New SqlClient.SqlConnection
    Public Selected_Version As String

    Private Sub frm_upgrade_process_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is always cancelled here, so this form never closes itself; on Yes the close is
        ' handed to Form1.
        e.Cancel = True
        If MsgBox("Are you sure ,you want to cancel installing application?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Form1.Close()

        End If
    End Sub


    Private Sub btn_cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        frmupgrade.Show()
        Me.Hide()
    End Sub

    Private Sub ComboBox2_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.DropDown

    End Sub
    ''' <summary>
    ''' The fields are checked in screen order and only the first empty one is reported.
    ''' </summary>
    Public Function Check_Value() As Boolean
        If cmbServer.Text = "" Then
            MsgBox("Please,enter server name")
            Return False
        ElseIf ComboBox2.Text = "" Then
            MsgBox("Please,enter database name")
            Return False
        ElseIf txt_user_id.Text = "" Then
            MsgBox("Please,enter login user name")
            Return False
        ElseIf txt_password.Text = "" Then
            MsgBox("Please,enter login user password")
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' A throwaway connection is opened and then disposed just to prove the login works; any
    ''' exception, such as a wrong password or an unreachable server, gives False.
    ''' </summary>
    Public Function Test_Connection() As Boolean
        Try
            Dim Connect_Str As String
            Connect_Str = (New SqlConnectionStringBuilder With {.DataSource = cmbServer.Text, .InitialCatalog = ComboBox2.Text, .Password = txt_password.Text, .UserID = txt_user_id.Text}).ConnectionString
            Dim st_con As New SqlClient.SqlConnection
            st_con.ConnectionString = Connect_Str
            If st_con.State <> ConnectionState.Open And st_con.State <> ConnectionState.Connecting Then
                st_con.Open()
                st_con.Dispose()
                Return True
            End If
            Return False

        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' On a SqlException the message is shown and Nothing is returned, so callers must check for
    ''' Nothing.
    ''' </summary>
    Public Function connect() As SqlConnection
        Try
            current_connection.ConnectionString = (New SqlConnectionStringBuilder With {.DataSource = cmbServer.Text, .InitialCatalog = ComboBox2.Text, .Password = txt_password.Text, .UserID = txt_user_id.Text}).ConnectionString
            If current_connection.State <> ConnectionState.Open And current_connection.State <> ConnectionState.Connecting Then
                current_connection.Open()
                Return (current_connection)
            Else
                Return (current_connection)
            End If
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        Return Nothing
    End Function

    Private Sub btn_next_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_next.Click
        If Check_Value() = True Then
            If Test_Connection() = True Then
                Using frm As New frm_upgrade_wizard
                frm.Old_Version = "30.1.18"
                ' If the wizard returns OK this form is hidden; otherwise it stays visible so the
                ' user can change the details.
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Me.Hide()
                Else
                    Me.Show()
                End If
                End Using
            Else
                MsgBox("Connection Faild")
            End If
        End If
    End Sub
End Class
