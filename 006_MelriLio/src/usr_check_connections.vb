' Polls a SQL Server connection on a timer and shows its state as a coloured circle. Each tick
' hands any needed Open call to a background thread, then reads the state, sets the picture and
' raises State_changed with the connection. Nothing happens until a connection is assigned through
' Connection.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Threading

Public Class usr_check_connections

    Private cn As SqlConnection
    Public Event State_changed(ByVal cn As SqlConnection)
    Public Property [Connection] As SqlConnection
        Get
            Return cn
        End Get
        Set(ByVal value As SqlConnection)
            cn = value
        End Set
    End Property
    ''' <summary>
    ''' Calls Open only when the connection is neither open nor already connecting, so repeated
    ''' ticks never reopen a live connection; with no connection set it does nothing.
    ''' </summary>
    Public Sub  open_connections()
        Try
            If Not IsNothing(Connection) Then
                With Connection
                    Select Case .State
                        Case ConnectionState.Open, ConnectionState.Connecting


                        Case Else
                            .Open()
                        
                    End Select
                End With
            End If
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If Not Me.DesignMode Then
            ' Opening runs off the UI thread so a slow server does not stall the tick, and
            ' IsBackground lets the process exit while an Open is still pending.
            Dim t As New Thread(AddressOf open_connections)
            t.IsBackground = True
            t.Start()                                         'Fast Operation for Connections 
        Else

            Exit Sub
        End If

        If Not IsNothing(cn) Then
            Application.DoEvents()
            ' The state is read straight after the thread starts, so an Open still in progress may
            ' only show on a later tick.
            Select Case cn.State
                Case Data.ConnectionState.Open

                    Me.PictureBox1.Image = My.Resources.Circle_Green

                Case Data.ConnectionState.Connecting
                    Me.PictureBox1.Image = My.Resources.Circle_Yellow

                Case Data.ConnectionState.Closed
                    Me.PictureBox1.Image = My.Resources.Circle_Red

                Case Data.ConnectionState.Broken
                    Me.PictureBox1.Image = My.Resources.Circle_Orange

                Case Else
                    Me.PictureBox1.Image = My.Resources.Circle_Grey

            End Select
            RaiseEvent State_changed(cn)
        End If

    End Sub
    ''' <summary>
    ''' Reads cn directly, so Connection must be assigned before Status is used.
    ''' </summary>
    Public ReadOnly Property Status As Data.ConnectionState
        Get
            Return cn.State
        End Get
    End Property

End Class
