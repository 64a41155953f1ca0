''' <summary>
''' A picker dialog that lists stored connections from MyRegistery as one button per entry, filtered
''' by the license type in cmb_license_type. Clicking a button goes to GetConnection, where the
''' chk_remove and chk_edit check boxes decide between deleting, editing or choosing the entry.
''' Choosing closes the dialog with OK and leaves the pick in connection. The add, delete and edit
''' paths each end by calling Load_Connections to rebuild the buttons. SelectedLicenseTypes must be
''' set before the form loads to preselect a filter.
''' </summary>
Public Class frm_choose_connection

    Dim Reg As New MyRegistery
    Public connection As MyRegistery.SolviLorConnection
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Public Sub GetConnection(sender As Object, e As System.EventArgs)
        ' Each button's Tag holds its SolviLorConnection, set in Load_Connections.
        connection = sender.Tag
        If chk_remove.Checked = True Then
            If MsgBox("do you want to delete selected connection?", vbYesNo) = MsgBoxResult.Yes Then

                Reg.Delete_Connections(connection.Connection_Name)
                Load_Connections(cmb_license_type.Text)
            End If
        End If
        ' When edit is unchecked, including right after a removal, the dialog closes with OK and
        ' connection keeps the clicked entry; cancelling the edit leaves the dialog open.
        If chk_edit.Checked = True Then
            Dim frm As New frmaddnewconnection
            frm.txt_connection_name.Text = connection.Connection_Name
            frm.cmbServer.Text = connection.Server_Name
            frm.ComboBox2.Text = connection.Database_Name
            frm.txt_password.Text = connection.Password
            frm.txt_user_id.Text = connection.User
            If IsNothing(connection.License_Type) Then
                frm.cmb_license_type.Text = "REST"
            Else
                frm.cmb_license_type.Text = connection.License_Type
            End If
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The stored name and Version are kept, so a name typed in the edit form is not
                ' saved.
                Reg.Update_Connection(connection.Connection_Name, frm.cmbServer.Text, frm.ComboBox2.Text, frm.txt_user_id.Text, frm.txt_password.Text, connection.Version, Environment.CurrentDirectory, frm.cmb_license_type.Text)
                ' The combo text is passed as is, so "All" is not turned into Nothing here, unlike
                ' the selection handler.
                Load_Connections(cmb_license_type.Text)
                Exit Sub
            End If
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    Public Sub Load_Connections(License_type As String)

        ' The buttons are rebuilt only once connection is set, either from outside or by an add or
        ' pick.
        If Not IsNothing(connection) Then
            FlowLayoutPanel1.Controls.Clear()
            Dim result As List(Of MyRegistery.SolviLorConnection) = Reg.Get_All_Connections(License_type)
            ' For example, 15 connections make the form 480 tall and 14 make it 380.
            If result.Count > 14 Then
                Me.Height = 480
            Else
                Me.Height = 380
            End If
            For Each con As MyRegistery.SolviLorConnection In result
                Dim btn As New Button
                btn.Size = New Size(80, 100)
                btn.Tag = con
                btn.Text = con.Connection_Name
                AddHandler btn.Click, AddressOf GetConnection
                FlowLayoutPanel1.Controls.Add(btn)
            Next
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles chk_add.Click
        Dim frm As New frmaddnewconnection
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' If Add_New_Connection returns Nothing, the list is not reloaded.
            connection = Reg.Add_New_Connection(frm.txt_connection_name.Text, frm.cmbServer.Text, frm.ComboBox2.Text, frm.txt_user_id.Text, frm.txt_password.Text, Nothing, frm.cmb_license_type.Text, False, False)
            If Not IsNothing(connection) Then
                Load_Connections(cmb_license_type.Text)
            End If
        End If
    End Sub

    Private Sub frm_choose_connection_Shown(sender As Object, e As EventArgs) Handles Me.Shown

    End Sub

    Private Sub cmb_license_type_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_license_type.SelectedIndexChanged
        If cmb_license_type.Text = "All" Then
            Load_Connections(Nothing)
        Else
            Load_Connections(cmb_license_type.Text)
        End If

    End Sub
    Public Property SelectedLicenseTypes As String = Nothing
    Private Sub frm_choose_connection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmb_license_type.Items.Add("All")

        If IsNothing(SelectedLicenseTypes) Then
            cmb_license_type.Text = "All"
        Else
            ' If this text matches a listed item, the combo selects it, which raises
            ' SelectedIndexChanged and reloads the list.
            cmb_license_type.Text = SelectedLicenseTypes
        End If
    End Sub
End Class
