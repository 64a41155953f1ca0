' Lets the user name a point-of-sale device and assign it a company and branch. On load the
' company combo is filled from a stored procedure, and each change of company refills the branch
' combo with that company's branches. Saving checks the inputs and updates the sys_pos_master row
' whose device_id equals Device_ID. It then makes sure a company row with id 1 exists and returns
' DialogResult OK. Selected_Language chooses Arabic or English name columns, and the save's
' ExecuteNonQuery calls need Connect already open.
Imports System.Data.SqlClient
Public Class frm_new_pos
    Public Register_ID As String
    ''' <summary>
    ''' The caller sets this before saving; it picks the sys_pos_master row to update, and if no row
    ''' matches, the update changes nothing yet the dialog still returns OK.
    ''' </summary>
    Public Device_ID As String
    Function load_sys_company_master()
        Try
            Dim query As String
            query = "load_sys_company_master"
            Dim cmd As New SqlCommand(query, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            Dim da As New SqlDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds, "load_sys_company_master")
            ' DataSource is bound before ValueMember is set, so SelectedValue briefly holds a
            ' DataRowView; the change handler below filters that out.
            cmb_company_master.DataSource = ds.Tables("load_sys_company_master")
            If Selected_Language = "arabic" Then
                cmb_company_master.DisplayMember = "company_master_ar_name"
            Else
                cmb_company_master.DisplayMember = "company_master_en_name"
            End If
            cmb_company_master.ValueMember = "company_master_id"
            ' Selecting the first company raises the change handler, which loads that company's
            ' branches; with an empty result this throws and the error is shown instead.
            cmb_company_master.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub cmb_company_master_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cmb_company_master.SelectedValueChanged, cmb_company_master.ValueMemberChanged
        ' While the DataSource is bound but ValueMember is not yet set, SelectedValue is a
        ' DataRowView, so only numeric ids load branches. Setting ValueMember raises
        ' SelectedValueChanged on .NET but only ValueMemberChanged on Mono, hence both.
        If IsNumeric(cmb_company_master.SelectedValue) Then
            load_sys_company_branches_list(CInt(cmb_company_master.SelectedValue))
        End If

    End Sub
    Sub load_sys_company_branches_list(ByVal company_master_id As Integer)
        Try
            Dim ds As New DataSet
            Dim Query As String
            Dim da As SqlDataAdapter
            Query = "load_sys_branch_master"
            Dim cmd As New SqlCommand(Query, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            ' The id reaches the stored procedure as @company_master_id, so the procedure returns
            ' only that company's branches.
            cmd.Parameters.Add("@company_master_id", company_master_id)
            da = New SqlDataAdapter(cmd)
            da.Fill(ds, "load_sys_branch_master")
            cmb_branch_master.DataSource = ds.Tables("load_sys_branch_master")
            If Selected_Language = "arabic" Then
                cmb_branch_master.DisplayMember = "branch_master_ar_name"
            Else
                cmb_branch_master.DisplayMember = "branch_master_en_name"
            End If
            cmb_branch_master.ValueMember = "branch_master_id"
            ' Unlike the company list, an empty branch list is allowed; nothing gets selected,
            ' SelectedValue stays Nothing and saving stops at the branch check.
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    cmb_branch_master.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Try
            ' Checks run in order name, company, branch; the first failure shows a prompt and
            ' nothing is written.
            If Trim(txt_device_name.Text) = "" Then
                MsgBox("Please ,enter device name!", MsgBoxStyle.OkOnly, Windows.Forms.MessageBoxIcon.None)
                Exit Sub
            End If
            If IsNothing(cmb_company_master.SelectedValue) Then
                MsgBox("Please ,select company", MsgBoxStyle.OkOnly, Windows.Forms.MessageBoxIcon.None)
                Exit Sub
            End If
            If IsNothing(cmb_branch_master.SelectedValue) Then
                MsgBox("Please ,select branch", MsgBoxStyle.OkOnly, Windows.Forms.MessageBoxIcon.None)
                Exit Sub
            End If

            Dim query As String
            Dim cmd As SqlCommand
            query = "update sys_pos_master set sys_pos_name=@sys_pos_name,branch_master_id=@branch_master_id,company_master_id=@company_master_id   where device_id=@device_id;"
            cmd = New SqlCommand(query, Connect)
            cmd.CommandText = query
            cmd.CommandType = CommandType.Text
            ' SelectedValue is passed as an object, so the parameter type follows whatever the
            ' bound id column holds.
            cmd.Parameters.AddWithValue("@branch_master_id", cmb_branch_master.SelectedValue)
            cmd.Parameters.AddWithValue("@company_master_id", cmb_company_master.SelectedValue)
            cmd.Parameters.AddWithValue("@device_id", Device_ID)
            cmd.Parameters.AddWithValue("@sys_pos_name", txt_device_name.Text)
            cmd.ExecuteNonQuery()

            ' Runs after every successful update and inserts a placeholder company with the
            ' explicit id 1 only when none exists. IDENTITY_INSERT is switched on just around the
            ' insert so the identity column accepts that id.
            query = "declare @counter2 int  ; select @counter2 = (select count(*) from sys_company_master where company_master_id =1) ; "
            query &= " if @counter2 = 0   begin SET IDENTITY_INSERT sys_company_master ON    "
            query &= "INSERT into sys_company_master (company_master_id, company_master_en_name, company_master_ar_name,register) VALUES (1, @company_master_en_name, @company_master_ar_name,@register) "
            query &= "  SET IDENTITY_INSERT sys_company_master OFF   end ;"
            cmd = New SqlCommand(query, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.AddWithValue("@company_master_en_name", "New Company")
            cmd.Parameters.AddWithValue("@company_master_ar_name", "New Company")
            cmd.Parameters.AddWithValue("@register", "")

            cmd.ExecuteNonQuery()
            ' Setting DialogResult on a modally shown form closes it and reports OK to the caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Uses End, which stops the whole application rather than only closing this dialog.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        End
    End Sub

    Private Sub frm_new_pos_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

    End Sub

    Private Sub frm_new_pos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Loading companies starts the chain that also fills the branch combo through the
        ' selection handler.
        load_sys_company_master()
    End Sub
End Class
