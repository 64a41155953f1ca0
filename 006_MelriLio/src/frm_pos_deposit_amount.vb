' Lets a user pick a company, then one of its branches, then a sales shift of that branch, and
' shows and saves the deposit amount stored for that shift and branch. Loading the form fills the
' company list, and a numeric company selection fills the branch list. A branch change clears the
' chosen shift and amount. Picking a shift in the search dialog fills its id and date and reads
' the stored amount into TextBox1, and Button1 writes TextBox1 back. Each query runs on the shared
' Connect connection and shows any exception in a message box instead of passing it on.
Imports System.Data.SqlClient
Public Class frm_pos_deposit_amount

    ''' <summary>
    ''' Binds the company combo so that SelectedValue is company_master_id, the id the branch loader
    ''' needs. DataSource is set before ValueMember, which is why the change handler below must skip
    ''' non-numeric values.
    ''' </summary>
    Public Function load_sys_company_master()
        Try
            Dim proc As String = "load_sys_company_master"
            Dim cmd As New SqlCommand(proc, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            Dim da As New SqlDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds, "load_sys_company_master")
            cmb_company.DataSource = ds.Tables("load_sys_company_master")
            ' Any language value other than "arabic" falls back to the English names.
            If Selected_Language = "arabic" Then
                cmb_company.DisplayMember = "company_master_ar_name"
            Else
                cmb_company.DisplayMember = "company_master_en_name"
            End If
            cmb_company.ValueMember = "company_master_id"

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function

    ''' <summary>
    ''' Rebinds the branch combo to the given company's branches. A new list can change the selected
    ''' branch, which runs cmb_branches_SelectedIndexChanged and clears the shift fields.
    ''' </summary>
    Public Sub load_sys_branch_master(ByVal company_master_id As Integer)
        Try
            Dim ds As New DataSet
            Dim proc As String = "load_sys_branch_master"
            Dim cmd As New SqlCommand(proc, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@company_master_id", company_master_id)
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(ds, "load_sys_branch_master")
            cmb_branches.DataSource = ds.Tables("load_sys_branch_master")
            If Selected_Language = "arabic" Then
                cmb_branches.DisplayMember = "branch_master_ar_name"
            Else
                cmb_branches.DisplayMember = "branch_master_en_name"
            End If
            cmb_branches.ValueMember = "branch_master_id"

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Binding the data source raises this event before ValueMember is set, while SelectedValue is
    ''' still a row object; the numeric test skips those calls and loads branches only for a real
    ''' company id. Setting ValueMember raises SelectedValueChanged on .NET but only
    ''' ValueMemberChanged on Mono, hence both.
    ''' </summary>
    Private Sub cmb_company_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_company.SelectedValueChanged, cmb_company.ValueMemberChanged
        If IsNumeric(cmb_company.SelectedValue) Then
            load_sys_branch_master(cmb_company.SelectedValue)
        End If
    End Sub

    Private Sub frm_pos_deposit_amount_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        load_sys_company_master()
    End Sub

    ''' <summary>
    ''' Fills TextBox1 with the deposit for the shift in txt_to_shift_id and the branch selected at
    ''' call time. With no valid shift id it does nothing, so after a branch change TextBox1 keeps
    ''' the 0 set there.
    ''' </summary>
    Sub get_deposit()
        Try
            ' AndAlso keeps the "> 0" comparison from running on non-numeric text. For example,
            ' "12" passes, while "0", "" and "abc" skip the lookup.
            If IsNumeric(txt_to_shift_id.Text) AndAlso txt_to_shift_id.Text > 0 Then
                Dim ds As New DataSet
                Dim proc As String = "select isnull(deposit_amount,0) as deposit_amount from pos_deposit_amount where pos_shift_id=@pos_shift_id and branch_master_id=@branch_master_id"
                Dim cmd As New SqlCommand(proc, Connect)
                cmd.CommandType = CommandType.Text
                cmd.Parameters.Add("@pos_shift_id", txt_to_shift_id.Text)
                cmd.Parameters.Add("@branch_master_id", cmb_branches.SelectedValue)
                Dim da As New SqlDataAdapter(cmd)
                da.Fill(ds, "pos_deposit_amount")

                ' Every no-row path writes 0, so a shift without a deposit record never shows the
                ' previous shift's amount.
                If ds.Tables.Count > 0 Then
                    If ds.Tables(0).Rows.Count > 0 Then
                        ' A stored NULL is already turned into 0 by the SQL isnull, and IsNull
                        ' covers the same case on the client side.
                        TextBox1.Text = IsNull(ds.Tables(0).Rows(0).Item("deposit_amount"), 0)
                    Else
                        TextBox1.Text = 0
                    End If
                Else
                    TextBox1.Text = 0
                End If
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    ''' <summary>
    ''' The search lists only shifts of the currently selected branch, using "column:caption" pairs
    ''' for the grid headings. On OK, the chosen row's id and date are copied and its deposit is
    ''' loaded.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim frm As New pop_find
        frm.Find("select pos_shift_id ,pos_shift_date ", "pos_shift_master", " branch_master_id=" & cmb_branches.SelectedValue, "", 0, {
                 "pos_shift_id:ID",
                 "pos_shift_date:Sales Day"
                 })


        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            txt_to_shift_id.Text = frm.DataGridRow.Cells("pos_shift_id").Value
            txt_to_shift_date.Text = frm.DataGridRow.Cells("pos_shift_date").Value
            get_deposit()
        End If


    End Sub

    Private Sub cmb_branches_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_branches.SelectedIndexChanged
        ' A shift belongs to one branch, so clear the picked shift and the amount; a figure or
        ' shift from the previous branch never stays on screen.
        txt_to_shift_id.Text = ""
        txt_to_shift_date.Text = ""
        TextBox1.Text = 0
        get_deposit()
    End Sub

    ''' <summary>
    ''' Saves TextBox1 as the deposit for the chosen shift and selected branch. Without a positive
    ''' numeric shift id it returns without any message.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            If IsNumeric(txt_to_shift_id.Text) AndAlso txt_to_shift_id.Text > 0 Then
                Dim ds As New DataSet
                Dim proc As String = "update_pos_deposit_amount"
                Dim cmd As New SqlCommand(proc, Connect)
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Add("@pos_shift_id", txt_to_shift_id.Text)
                cmd.Parameters.Add("@branch_master_id", cmb_branches.SelectedValue)
                cmd.Parameters.Add("@deposit_amount", TextBox1.Text)
                cmd.ExecuteNonQuery()
                ' The confirmation appears only when ExecuteNonQuery returns without throwing. A
                ' failure goes to the Catch message instead.
                MsgBox("Record Updated", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

End Class
