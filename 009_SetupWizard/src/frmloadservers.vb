' Fills dst_servers with a single InstanceName column that lists the local computer name,
' instance_name and every server SQLInfoEnumerator returns. It then closes with OK, or with Cancel
' after showing the error. The work starts from the Shown event, so the form is visible first.
Imports System.Data.SqlClient
Imports Setup_Wizard.AIT.SQLDocumentor
Public Class frmloadservers
    Public dst_servers As DataTable

    Public Sub load_servers()
        Try
            Me.BringToFront()

            Dim sqlenum As New SQLInfoEnumerator
            dst_servers = New DataTable
            dst_servers.Columns.Add("InstanceName", GetType(String))
            Application.DoEvents()
            Dim servers = SqlClientFactory.Instance.CreateDataSourceEnumerator().GetDataSources()

            dst_servers.Rows.Clear()
            dst_servers.Rows.Add(My.Computer.Name)
            dst_servers.Rows.Add(instance_name)

            ' DoEvents between rows keeps the form repainting during a slow scan.
            For Each s In sqlenum.EnumerateSQLServers()
                Application.DoEvents()
                dst_servers.Rows.Add(s)
            Next

            Me.BringToFront()
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            MsgBox(ex.Message)
        End Try

    End Sub


    Private Sub frmloadservers_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frmloadservers_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        load_servers()
    End Sub
End Class
