' Fills dst_servers with the local machine name followed by every SQL Server instance the
' enumerator reports. The work starts once the form is shown. It ends with DialogResult OK on
' success, or Cancel and a message box on any exception, which closes a modal dialog so the caller
' can read the table.
Imports System.Data.SqlClient


Public Class frmloadservers
    Public dst_servers As DataTable

    Public Sub load_servers()
        Try
            Me.BringToFront()

            Dim GetSQLServer As New AIT.SQLDocumentor.SQLInfoEnumerator
            dst_servers = New DataTable
            dst_servers.Columns.Add("InstanceName", GetType(String))

            ' DoEvents lets the form repaint while the blocking enumeration runs.
            Application.DoEvents()

            Me.dst_servers.Rows.Clear()
            ' The local computer name is always the first row.
            Me.dst_servers.Rows.Add(My.Computer.Name)
            Dim servers As String() = GetSQLServer.EnumerateSQLServers()

            For Each s As String In servers

                Application.DoEvents()
                Me.dst_servers.Rows.Add(s)

            Next

            Me.BringToFront()


            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            ' On failure the table may already hold some rows.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            MsgBox(ex.Message)

        End Try


    End Sub

    Private Sub frmloadservers_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub

    Private Sub frmloadservers_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        load_servers()
    End Sub
End Class
