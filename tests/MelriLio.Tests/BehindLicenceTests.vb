' The POS behind its licence check (PosBehindLicence): the terminal registered through frm_new_pos,
' frm_login, frm_new_main's labels, the Back Office sections and pages, and Button3's change of user.
Public Class BehindLicenceTests
    Implements IDisposable

    Private ReadOnly Pos As New PosBehindLicence

    <Fact>
    Public Sub New_terminal_is_registered_through_frm_new_pos_and_the_start_goes_on()
        Dim row = Pos.Query("SELECT sys_pos_id, sys_pos_name, branch_master_id, company_master_id FROM sys_pos_master WHERE device_id = @p0", MelriLio.My.MyProject.Forms.frmsplash.Device_Id).Rows.Cast(Of DataRow).Single()
        Assert.Equal({"1", "Till 1", "1", "1"}, row.ItemArray.Select(Function(v) v.ToString()).ToArray())
        Assert.Equal({1, 1, 1}, {MelriLio.mymodule.pos_id, MelriLio.mymodule.branch_master_id, MelriLio.mymodule.company_master_id})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Pos.Dispose()
    End Sub
End Class
