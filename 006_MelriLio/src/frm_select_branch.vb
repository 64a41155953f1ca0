' Lets the user pick a branch and then a warehouse of the current company, and reports the outcome
' through the form's DialogResult. On load, the branch combo is filled from a stored procedure and
' set to the current branch_master_id. Each selection of a positive numeric branch reloads the
' warehouse combo from inventory_master for that branch and company. Database errors are shown in
' a message box instead of being raised.
Imports System.Data.SqlClient
Public Class frm_select_branch
    Sub load_warehouse()
        Try

            Dim str As String
            ' The on_hand and avg_cost columns are constant 0.000 values, so no stock figures are
            ' read here.
            str = "select *,0.000 as on_hand ,0.000 as avg_cost from inventory_master where branch_master_id=@branch_master_id and company_master_id=@company_master_id"
            Dim cmd As New SqlCommand(str, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@company_master_id", company_master_id)
            ' The branch comes from the branch combo's current value, so the branch list must be
            ' bound first.
            cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)

            Dim da As New SqlDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds, "inventory_master")
            cmb_warehouse.DataSource = ds.Tables("inventory_master")
            cmb_warehouse.DisplayMember = "inventory_master_name"
            cmb_warehouse.ValueMember = "inventory_master_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    Sub load_sys_company_branches_list(ByVal company_master_id As Integer)

        Try
            Dim ds As New DataSet
            Dim str As String = "load_sys_branch_master"
            Dim cmd As New SqlCommand(str, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@company_master_id", company_master_id)

            Dim da As New SqlDataAdapter(cmd)
            da.Fill(ds, "load_sys_branch_master")
            cmb_branch_master.DataSource = ds.Tables("load_sys_branch_master")
            ' Any language other than arabic falls back to the English branch names.
            If Selected_Language = "arabic" Then
                cmb_branch_master.DisplayMember = "branch_master_ar_name"
            Else
                cmb_branch_master.DisplayMember = "branch_master_en_name"

            End If
            cmb_branch_master.ValueMember = "branch_master_id"
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    ' A value of 0 fails the positive check in the change handler, so no warehouse
                    ' load happens for this reset.
                    cmb_branch_master.SelectedValue = 0
                End If
            End If
            cmb_branch_master.SelectedValue = branch_master_id
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub frm_select_branch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        load_sys_company_branches_list(company_master_id)

    End Sub

    Private Sub cmb_branch_master_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmb_branch_master.SelectedIndexChanged
        ' IsNumeric skips non-numeric values seen during binding, and the positive check skips 0.
        If IsNumeric(cmb_branch_master.SelectedValue) AndAlso cmb_branch_master.SelectedValue > 0 Then
            load_warehouse()

        End If
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' On a modally shown dialog, setting DialogResult closes it.
        Me.DialogResult = DialogResult.OK

    End Sub
End Class
