''' <summary>
''' Lets the user pick a call-centre device from a grid. The device list is loaded from
''' sys_call_centre_devices.xml in temp_dir. OK closes the dialog with OK only when a row is
''' selected, and Button5 cancels it.
''' </summary>
Public Class frm_call_centre_devices

    Private Sub Button5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button5.Click
        DialogResult = DialogResult.Cancel
    End Sub



    Private Sub btn_retrieve_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_ok.Click
        If DataGridView1.SelectedRows.Count > 0 Then
            DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub frm_call_centre_devices_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim ds = New DataSet()
        ds.ReadXml(temp_dir & "\sys_call_centre_devices.xml")
        DataGridView1.DataSource = ds
        DataGridView1.DataMember = "load_sys_call_centre_devices"
    End Sub
End Class
