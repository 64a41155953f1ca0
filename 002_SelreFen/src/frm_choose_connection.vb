' A dialog that shows the stored connections as buttons, filtered by license type, and lets the
' user pick, edit, delete or add one. Load_Connections rebuilds the button panel from Reg, and
' each button's Tag carries its connection object. GetConnection reads that object back when a
' button is clicked, and the check boxes decide whether the click removes, edits or selects it.
' The public connection field is both the gate that lets the list load and the result the caller
' reads after the dialog returns OK.
Imports System.ComponentModel

Public Class frm_choose_connection
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Single store instance used for every read, add, update and delete in this form.
    ''' </summary>
    Dim Reg As New MyRegistery
    ''' <summary>
    ''' Holds the last clicked or newly added connection; Load_Connections shows nothing while it is
    ''' Nothing.
    ''' </summary>
    Public connection As MyRegistery.SolviLorConnection
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()

    End Sub


    ''' <summary>
    ''' Shared click handler for every connection button. Remove is checked before Edit, and in
    ''' Remove mode it stops there: a confirmed delete reloads the list, a declined one does nothing.
    ''' </summary>
    Public Sub GetConnection(sender As Object, e As EventArgs)
        ' TryCast gives Nothing for a non-Button sender, so connection then keeps its previous
        ' value.
        Dim btn As Button = TryCast(sender, Button)
        If Not btn Is Nothing Then


            If Not btn.Tag Is Nothing Then

                connection = btn.Tag

            End If

        End If
        If chk_remove.Checked Then

            If MsgBox("do you want to delete selected connection?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                ' The delete is keyed only by the connection's name.
                Reg.Delete_Connections(connection.Connection_Name)

                ' The list is rebuilt with the current filter text, so the deleted button
                ' disappears.
                Load_Connections(cmb_license_type.Text)

            End If

            Exit Sub

        End If

        If chk_edit.Checked Then

            Dim confirm As New frmaddnewconnection

            confirm.txt_connection_name.Text = connection.Connection_Name

            confirm.cmbServer.Text = connection.Server_Name

            confirm.ComboBox2.Text = connection.Database_Name

            confirm.txt_password.Text = connection.Password

            confirm.txt_user_id.Text = connection.User
            confirm.txt_report_path.Text = connection.Report_Path
            ' A stored connection with no license type opens in the edit form as "REST".
            If IsNothing(connection.License_Type) Then
                confirm.cmb_license_type.Text = "REST"
            Else
                confirm.cmb_license_type.Text = connection.License_Type
            End If


            If confirm.ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' The name and version come from the stored connection, not the form, so edits to
                ' the name box are not saved; CurDir passes the process's current working
                ' directory.
                Reg.Update_Connection(connection.Connection_Name, confirm.cmbServer.Text, confirm.ComboBox2.Text, confirm.txt_user_id.Text, confirm.txt_password.Text, connection.Version, CurDir, confirm.txt_report_path.Text, confirm.cmb_license_type.Text)

                Load_Connections(cmb_license_type.Text)

            End If

        Else

            ' Setting DialogResult on a modal form closes it, leaving connection as the clicked
            ' entry for the caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK

        End If
    End Sub
    ''' <summary>
    ''' Does nothing until connection holds a value, set either by the caller or by adding a
    ''' connection. "All" (the filter's text) lists every type.
    ''' </summary>
    Public Sub Load_Connections(License_type As String)
        If License_type = "All" Then License_type = Nothing
        If Not IsNothing(connection) Then

            FlowLayoutPanel1.Controls.Clear()
            Dim connections As List(Of MyRegistery.SolviLorConnection) = Reg.Get_All_Connections(License_type)

            If Not IsNothing(connections) Then

                ' More than 14 entries gives a taller form, e.g. 15 connections gives 480 and 14
                ' gives 380.
                If connections.Count > 14 Then
                    Me.Height = 480
                Else
                    Me.Height = 380
                End If
                For Each cnnt As MyRegistery.SolviLorConnection In connections

                    Dim btn As New Button

                    With btn

                        .Size = New Size(80, 100)

                        ' The whole connection object is stored on the button so GetConnection can
                        ' recover it on click.
                        .Tag = cnnt

                    End With

                    btn.Text = cnnt.Connection_Name

                    ' Every button shares one handler; the sender tells them apart.
                    AddHandler btn.Click, AddressOf GetConnection

                    FlowLayoutPanel1.Controls.Add(btn)


                Next

            End If

        End If


    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles chk_add.Click
        Dim frm As New frmaddnewconnection

        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' "0", "" and False are passed as fixed arguments. Assigning the result to connection
            ' also lifts the Nothing gate in Load_Connections.
            connection = Reg.Add_New_Connection(frm.txt_connection_name.Text, frm.cmbServer.Text, frm.ComboBox2.Text, frm.txt_user_id.Text, frm.txt_password.Text, "0", frm.cmb_license_type.Text, "", frm.txt_report_path.Text, False)

            ' A Nothing result leaves the panel unchanged.
            If Not IsNothing(connection) Then

                Load_Connections(cmb_license_type.Text)


            End If


        End If
    End Sub

    Private Sub frm_choose_connection_Shown(sender As Object, e As EventArgs) Handles Me.Shown


    End Sub

    Private Sub cmb_license_type_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_license_type.SelectedIndexChanged
        ' Both branches end with "All" treated as no filter.
        If cmb_license_type.Text = "All" Then
            Load_Connections(Nothing)
        Else
            Load_Connections(cmb_license_type.Text)
        End If

    End Sub


    ''' <summary>
    ''' Set by the caller before showing the form to preselect the filter; Nothing selects "All".
    ''' </summary>
    Public Property SelectedLicenseTypes As String = Nothing

    Private Sub frm_choose_connection_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' "All" is added at load time, before the preselected text is applied.
        cmb_license_type.Items.Add("All")
        If IsNothing(SelectedLicenseTypes) Then
            cmb_license_type.Text = "All"
        Else
            cmb_license_type.Text = SelectedLicenseTypes
        End If

    End Sub

    Private Sub chk_remove_CheckedChanged(sender As Object, e As EventArgs) Handles chk_remove.CheckedChanged

    End Sub
End Class
