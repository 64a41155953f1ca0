' The connection manager's jobs (002): profiles kept in the registry by MyRegistery, and the
' dialogs frm_choose_connection / frmaddnewconnection driven as a user would (run under Xvfb).
' Each test uses its own profile names and removes them afterwards.
Public Class ConnectionManagerTests
    Implements IDisposable

    ''' <summary>
    ''' Reg seeds profiles and reads them back. Names records every profile name this test hands
    ''' out, so Dispose can delete each one's registry subkey. Opened holds each manager form shown,
    ''' so Dispose can release it.
    ''' </summary>
    Private ReadOnly Reg As New MyRegistery
    Private ReadOnly Names As New List(Of String)
    Private ReadOnly Opened As New List(Of Form)

    ''' <summary>
    ''' xUnit builds a new instance for each test, so leftover test profiles are cleared before
    ''' every test.
    ''' </summary>
    Public Sub New()
        RemoveTestProfiles()
    End Sub

    Private Function NewName() As String
        ' The name is a fixed prefix plus the first 8 of the 32 hex digits of an "N"-format GUID,
        ' for example "selrefen-test-3f2a9c01". It is recorded before it is returned, so cleanup
        ' covers it even when the test fails before the profile is saved.
        Dim name As String = "selrefen-test-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Names.Add(name)
        Return name
    End Function

    Private Function AddProfile(type As String, Optional password As String = "pa55") As String
        Dim name As String = NewName()
        Reg.Add_New_Connection(name, "127.0.0.1,14330", "posdb", "cashier", password, "0", type, "", "/tmp/rpt", False)
        Return name
    End Function

    Private Function Stored(name As String) As MyRegistery.SolviLorConnection
        ' Nothing as the argument reads profiles of every type, and the match is by name. When
        ' nothing matches, FirstOrDefault gives a default value whose Connection_Name is Nothing,
        ' which the remove test checks.
        Return Reg.Get_All_Connections(Nothing).FirstOrDefault(Function(c) c.Connection_Name = name)
    End Function

    Private Function OpenManager() As frm_choose_connection
        Dim frm As New frm_choose_connection
        Opened.Add(frm)
        ' Show is modeless, so the test keeps control. DoEvents lets Load run and fill the profile
        ' buttons before they are read.
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    Private Shared Function Listed(frm As frm_choose_connection) As List(Of String)
        ' Each listed profile is a control in FlowLayoutPanel1 whose Text is the profile name. The
        ' texts come back in panel order.
        Return Find(Of FlowLayoutPanel)(frm, "FlowLayoutPanel1").Controls.Cast(Of Control)().Select(Function(b) b.Text).ToList()
    End Function

    Private Shared Sub ClickProfile(frm As frm_choose_connection, name As String)
        ' First throws when no button has that name, so a profile missing from the list fails the
        ' test here.
        Find(Of FlowLayoutPanel)(frm, "FlowLayoutPanel1").Controls.Cast(Of Control)().OfType(Of Button)().First(Function(b) b.Text = name).PerformClick()
    End Sub

    <Fact>
    Public Sub Add_through_the_dialog_keeps_the_password_encrypted_and_lists_the_profile()
        Dim frm = OpenManager()
        Dim name As String = NewName()
        ' The handler is armed before chk_add is clicked. The add dialog is modal, so the click
        ' does not return until the dialog closes, and the handler's timer fires from inside the
        ' dialog's loop.
        WhenOpen(Function(f) TypeOf f Is frmaddnewconnection,
                 Sub(f)
                     Find(Of ComboBox)(f, "cmb_license_type").Text = "REST"
                     Find(Of TextBox)(f, "txt_connection_name").Text = name
                     Find(Of ComboBox)(f, "cmbServer").Text = "127.0.0.1,14330"
                     Find(Of ComboBox)(f, "ComboBox2").Text = "posdb"
                     Find(Of TextBox)(f, "txt_user_id").Text = "cashier"
                     Find(Of TextBox)(f, "txt_password").Text = "pa55"
                     Find(Of TextBox)(f, "txt_report_path").Text = "/tmp/rpt"
                     Find(Of Button)(f, "Button4").PerformClick()
                 End Sub)
        Find(Of Button)(frm, "chk_add").PerformClick()

        Assert.Contains(name, Listed(frm))
        ' The raw registry value is read past MyRegistery to show the password is not stored as
        ' typed. Stored then shows that it reads back as "pa55".
        Dim raw As String = Reg.Get_Connection_Registery_Key().OpenSubKey(name).GetValue("Password").ToString()
        Assert.DoesNotContain("pa55", raw)
        Dim c = Stored(name)
        Assert.Equal({"127.0.0.1,14330", "posdb", "cashier", "pa55", "REST", "/tmp/rpt"}, {c.Server_Name, c.Database_Name, c.User, c.Password, c.License_Type, c.Report_Path})
    End Sub

    <Fact>
    Public Sub The_type_filter_lists_one_type_or_All_and_a_click_chooses_the_profile()
        Dim rest As String = AddProfile("REST", "r3st")
        Dim reta As String = AddProfile("RETA")
        Dim frm = OpenManager()
        Dim filter = Find(Of ComboBox)(frm, "cmb_license_type")

        Assert.Equal("All", filter.Text)
        Assert.Contains(rest, Listed(frm))
        Assert.Contains(reta, Listed(frm))
        ' Only Text is set and no item is selected, yet the list changes. The filter therefore
        ' follows the text.
        filter.Text = "RETA"
        Assert.Contains(reta, Listed(frm))
        Assert.DoesNotContain(rest, Listed(frm))
        filter.Text = "REST"
        Assert.DoesNotContain(reta, Listed(frm))

        ' With no mode box checked, a click chooses the profile. It sets DialogResult to OK and
        ' exposes the profile through connection, with the password read back as "r3st".
        ClickProfile(frm, rest)
        Assert.Equal(DialogResult.OK, frm.DialogResult)
        Assert.Equal(rest, frm.connection.Connection_Name)
        Assert.Equal("r3st", frm.connection.Password)
    End Sub

    <Fact>
    Public Sub Edit_shows_the_stored_values_and_saves_the_changes()
        Dim name As String = AddProfile("REST")
        Dim frm = OpenManager()
        Dim shown As String() = Nothing
        WhenOpen(Function(f) TypeOf f Is frmaddnewconnection,
                 Sub(f)
                     shown = {Find(Of ComboBox)(f, "cmbServer").Text, Find(Of TextBox)(f, "txt_user_id").Text, Find(Of TextBox)(f, "txt_password").Text, Find(Of TextBox)(f, "txt_report_path").Text, Find(Of ComboBox)(f, "cmb_license_type").Text}
                     Find(Of TextBox)(f, "txt_user_id").Text = "manager"
                     Find(Of TextBox)(f, "txt_password").Text = "n3w"
                     Find(Of TextBox)(f, "txt_report_path").Text = "/tmp/rpt2"
                     Find(Of ComboBox)(f, "cmb_license_type").Text = "RETA"
                     Find(Of Button)(f, "Button4").PerformClick()
                 End Sub)
        ' Checking chk_edit makes the next profile click open the edit dialog instead of choosing
        ' the profile.
        Find(Of CheckBox)(frm, "chk_edit").Checked = True
        ClickProfile(frm, name)

        ' shown is filled inside the handler. The modal dialog has closed by the time ClickProfile
        ' returns, so shown is set here.
        Assert.Equal({"127.0.0.1,14330", "cashier", "pa55", "/tmp/rpt", "REST"}, shown)
        Dim c = Stored(name)
        Assert.Equal({"manager", "n3w", "/tmp/rpt2", "RETA"}, {c.User, c.Password, c.Report_Path, c.License_Type})
        ' The list is reloaded under the filter "All", so the edited profile is still shown.
        Assert.Contains(name, Listed(frm))
    End Sub

    <Fact>
    Public Sub Remove_asks_first_and_No_keeps_the_profile_and_the_dialog_open()
        Dim name As String = AddProfile("RETA")
        Dim frm = OpenManager()
        Find(Of CheckBox)(frm, "chk_remove").Checked = True

        ' A "No" answer must leave the profile stored and DialogResult at None, so the manager
        ' stays open.
        AnswerMsgBox("No")
        ClickProfile(frm, name)
        Assert.Equal(DialogResult.None, frm.DialogResult)
        Assert.Equal(name, Stored(name).Connection_Name)

        ' Each WhenOpen handler stops after acting once, so the second confirmation needs its own
        ' answer.
        AnswerMsgBox("Yes")
        ClickProfile(frm, name)
        Assert.Null(Stored(name).Connection_Name)
        Assert.DoesNotContain(name, Listed(frm))
    End Sub

    <Fact>
    Public Sub Get_Connection_returns_the_only_profile_of_a_type_and_the_short_update_keeps_its_report_path()
        ' The type is "T" plus 6 hex digits, unique to this test, so it holds only this test's
        ' profile for Get_Connection to return.
        Dim type As String = "T" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim name As String = AddProfile(type)
        ' The setup wizard's call: 8 arguments, no report path.
        Reg.Update_Connection(name, "127.0.0.1,14331", "posdb", "sa", "s3", "2", "/opt/pos", type)

        ' The expected values show the 8-argument update set the server, password and app path
        ' ("/opt/pos"). It kept "/tmp/rpt", the report path given by AddProfile.
        Dim c = Reg.Get_Connection(False, type)
        Assert.Equal({name, "127.0.0.1,14331", "s3", "/opt/pos", "/tmp/rpt"}, {c.Connection_Name, c.Server_Name, c.Password, c.App_Path, c.Report_Path})
    End Sub

    <Fact>
    Public Sub Rename_Old_moves_an_old_key_under_the_new_name_and_types_its_profiles()
        ' A throwaway parent under HKLM\SOFTWARE lets Rename_Old work on its own tree and leave
        ' the saved profiles alone.
        Dim parentName As String = "SOFTWARE\selrefen-test-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim parent = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(parentName)
        Try
            parent.CreateSubKey("grapes\connections\shop").SetValue("Server_Name", "127.0.0.1,14330")
            parent.CreateSubKey("grapes\connections\bar").SetValue("License_Type", "RETA")

            ' "shop" has no License_Type and is expected to get "REST". "bar" keeps its "RETA",
            ' and the whole "grapes" key moves under Reg.MainName.
            Reg.Rename_Old(parent, "grapes", "REST")

            Assert.Null(parent.OpenSubKey("grapes"))
            Dim moved = parent.OpenSubKey(Reg.MainName & "\connections")
            Assert.Equal("127.0.0.1,14330", moved.OpenSubKey("shop").GetValue("Server_Name"))
            Assert.Equal("REST", moved.OpenSubKey("shop").GetValue("License_Type"))
            Assert.Equal("RETA", moved.OpenSubKey("bar").GetValue("License_Type"))
        Finally
            ' With False, DeleteSubKeyTree does not throw on a missing key, so this cleanup runs
            ' however far the test got.
            Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree(parentName, False)
        End Try
    End Sub

    ''' <summary>
    ''' Forms are disposed first, then each recorded name is deleted. False makes a name that was
    ''' never saved harmless.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Opened
            f.Dispose()
        Next
        Dim key = Reg.Get_Connection_Registery_Key()
        For Each name In Names
            key.DeleteSubKeyTree(name, False)
        Next
    End Sub
End Class
