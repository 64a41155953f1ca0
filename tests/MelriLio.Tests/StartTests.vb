' The POS start (006): frmsplash reads the REST connection profile through conn.load_connection_file,
' then asks the licence (IsLicened); the licence stand-in refuses, so the start ends there.
' The module conn is Friend in the program, so it is reached by reflection.
Imports SelreFen

Public Class StartTests
    Implements IDisposable

    Private ReadOnly Reg As New MyRegistery
    Private ReadOnly Names As New List(Of String)

    Public Sub New()
        RemoveTestProfiles()
    End Sub
    Private Shared ReadOnly Program As Reflection.Assembly = GetType(MelriLio.frmsplash).Assembly

    Private Shared Function ConnModule() As Type
        Return Program.GetType("MelriLio.conn", True)
    End Function

    <Fact>
    Public Sub Licence_step_refuses_and_sets_no_remaining_days()
        Using splash As New MelriLio.frmsplash
            splash.Green = New syslic.solvilor(New MyRegistery.SolviLorConnection, "REST")
            splash.Device_Id = splash.Green.Get_Device_ID()
            Assert.False(String.IsNullOrEmpty(splash.Device_Id))
            Dim asked = splash.IsLicened("any-licence-ref")
            While Not asked.IsCompleted
                Application.DoEvents()
            End While
            Assert.False(asked.Result)
            Dim remaining = ConnModule().GetField("Remaining_License").GetValue(Nothing)
            Assert.True(IsNothing(remaining) OrElse CStr(remaining) = "")
        End Using
    End Sub

    <Fact>
    Public Sub Load_connection_file_reads_the_REST_profile()
        Dim name As String = "melrilio-test-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Names.Add(name)
        Reg.Add_New_Connection(name, "127.0.0.1,14330", "posdb", "cashier", "pa55", "0", "REST", "", "/tmp/rpt", False)
        ' With exactly one REST profile it is taken without the chooser.
        Assert.Equal(1, Reg.Get_All_Connections("REST").Count)

        Dim loaded = CBool(ConnModule().GetMethod("load_connection_file").Invoke(Nothing, Nothing))

        Assert.True(loaded)
        Dim con As Object = ConnModule().GetField("con").GetValue(Nothing)
        Dim field = Function(n As String) CStr(con.GetType().GetField(n).GetValue(con))
        Assert.Equal("127.0.0.1,14330", field("servername"))
        Assert.Equal("posdb", field("databasename"))
        Assert.Equal("cashier", field("userid"))
        Assert.Equal("pa55", field("password"))
        Assert.Equal("REST", field("license_type"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dim key = Reg.Get_Connection_Registery_Key()
        For Each name In Names
            key.DeleteSubKeyTree(name, False)
        Next
    End Sub
End Class
