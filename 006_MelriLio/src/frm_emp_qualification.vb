' Fills three lookup combo boxes (qualification, specialist and country) from SQL Server and works
' as a modal dialog whose OK or Cancel result tells the opener whether to keep the picks. Each
' loader gets a connection from conn.Get_Connection, fills a DataSet, closes the connection and
' binds the table. It picks Arabic or English display columns from Selected_Language. On first
' load all three lists are filled, and each button that opens a master editor reloads its list
' afterwards.
Imports System.Data.SqlClient

Public Class frm_emp_qualification
    ''' <summary>
    ''' Binds cmbQualification to every row of hr_qualifications_master; qualifications_id becomes
    ''' SelectedValue, so callers read the same id whichever language is shown.
    ''' </summary>
    Public Sub Load_Qualifications()
        Try
            Dim cn As SqlConnection = conn.Get_Connection
            Dim str As String
            Dim cmd As SqlCommand
            str = "select qualifications_id, qualifications_en_name, qualifications_ar_name from hr_qualifications_master"
            cmd = New SqlCommand(str, cn)
            cmd.CommandType = CommandType.Text
            Dim dsr As New DataSet
            Dim adapter As New SqlDataAdapter(cmd)
            ' Fill stores the rows under the table name used again when binding; the DataSet keeps
            ' them after the connection is disposed below.
            adapter.Fill(dsr, "hr_qualifications_master")
            If Not IsNothing(cn) Then
                If cn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    cn.Close()
                End If
                cn.Dispose()
            End If
            cmd.Dispose()
            cmbQualification.DataSource = dsr.Tables("hr_qualifications_master")
            ' Only the exact string "arabic" selects Arabic names; any other value falls back to
            ' English.
            If Selected_Language = "arabic" Then
                cmbQualification.DisplayMember = "qualifications_ar_name"
            Else
                cmbQualification.DisplayMember = "qualifications_en_name"
            End If
            cmbQualification.ValueMember = "qualifications_id"
        Catch ex As Exception
            ' Any failure in connecting, filling or binding is shown in a message box, and the
            ' combo keeps whatever binding it had before.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as Load_Qualifications, run against hr_specialist_master and bound to
    ''' cmbqualificationspecialist.
    ''' </summary>
    Public Sub Load_Qualifications_Specialist()
        Try
            Dim cn As SqlConnection = conn.Get_Connection
            Dim str As String
            Dim cmd As SqlCommand
            str = "select specialist_id, specialist_en_name, specialist_ar_name from hr_specialist_master"
            cmd = New SqlCommand(str, cn)
            cmd.CommandType = CommandType.Text
            Dim dsr As New DataSet
            Dim adapter As New SqlDataAdapter(cmd)
            adapter.Fill(dsr, "hr_specialist_master")
            If Not IsNothing(cn) Then
                If cn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    cn.Close()
                End If
                cn.Dispose()
            End If
            cmd.Dispose()
            cmbqualificationspecialist.DataSource = dsr.Tables("hr_specialist_master")
            If Selected_Language = "arabic" Then
                cmbqualificationspecialist.DisplayMember = "specialist_ar_name"
            Else
                cmbqualificationspecialist.DisplayMember = "specialist_en_name"
            End If
            cmbqualificationspecialist.ValueMember = "specialist_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    Public Sub Load_Qualification_Countries()
        Try
            Dim cn As SqlConnection = conn.Get_Connection
            Dim str As String
            Dim cmd As SqlCommand
            ' Unlike the other two loaders, this one runs a stored procedure by name; its result
            ' must carry country_id, country_en_name and country_ar_name for the bindings below to
            ' work.
            str = "load_sys_country_master"
            cmd = New SqlCommand(str, cn)
            cmd.CommandType = CommandType.StoredProcedure
            Dim dsr As New DataSet
            Dim adapter As New SqlDataAdapter(cmd)
            adapter.Fill(dsr, "load_sys_country_master")
            If Not IsNothing(cn) Then
                If cn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    cn.Close()
                End If
                cn.Dispose()
            End If
            cmd.Dispose()
            cmbqualcountry.DataSource = dsr.Tables("load_sys_country_master")
            If Selected_Language = "arabic" Then
                cmbqualcountry.DisplayMember = "country_ar_name"
            Else
                cmbqualcountry.DisplayMember = "country_en_name"
            End If
            cmbqualcountry.ValueMember = "country_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        Dim qual As New frmqualifications_master()
        ' ShowDialog blocks until the master editor closes, so the reload that follows sees rows
        ' added or changed there.
        qual.ShowDialog()
        Load_Qualifications()
    End Sub
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        Dim spec As New frmspecialist_master()
        spec.ShowDialog()
        Load_Qualifications_Specialist()
    End Sub
    Private Sub frm_emp_qualification_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' An editing caller has loaded the lists and picked the row's values; they stay.
        If cmbQualification.DataSource Is Nothing Then
        ' Countries load first, but the three loaders share no state, so their order does not
        ' matter.
        Load_Qualification_Countries()
        Load_Qualifications()
        Load_Qualifications_Specialist()
        End If
    End Sub
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        Dim country As New frm_sys_country_master
        ' As with the other editors, the list is reloaded only after this modal form closes.
        country.ShowDialog()
        Load_Qualification_Countries()
    End Sub
    Private Sub btn_save_contact_Click(sender As Object, e As EventArgs) Handles btn_save_contact.Click
        ' On a form shown with ShowDialog, setting DialogResult closes it and returns OK to the
        ' opener, which can then read the three combos.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Public current_qualification_id As Integer
    Private Sub btn_delete_contact_Click(sender As Object, e As EventArgs) Handles btn_delete_contact.Click
        ' Closes the modal form and returns Cancel instead of OK.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
