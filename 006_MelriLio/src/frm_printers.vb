' Lets the user pick a kitchen printer through a cascade of company, branch and printer lists.
' Each loader fills a DataSet over the shared Connect connection and binds it to a control, with
' Selected_Language choosing the Arabic or English name column. On load the three loaders run in
' order, each reading the SelectedValue the previous one left behind. After that, the combo change
' handlers repeat the downstream loads. The two buttons close the form through DialogResult, with
' OK only when a grid row is selected.
Imports System.Data.SqlClient
Imports System.Windows.Forms

Public Class frm_printers
    ''' <summary>
    ''' Replaces the grid's rows with the printers of one branch, and each call rebinds to a new
    ''' DataSet. Any error is caught and shown in a message box, including a result that lacks one
    ''' of the hidden id columns.
    ''' </summary>
    Public Function load_pos_kitchen_printer_master(branch_master_id As Integer)
        Try
            Dim ds As New DataSet
            Dim sql As String = "select * from pos_kitchen_printer_master " &
                                "where branch_master_id =@branch_master_id"

            Dim SqlCommand As SqlCommand = New SqlCommand(sql, Connect)
            SqlCommand.CommandType = CommandType.Text
            SqlCommand.Parameters.Add("@branch_master_id", branch_master_id)
            Dim DataAdapter As SqlDataAdapter = New SqlDataAdapter(SqlCommand)
            DataAdapter.Fill(ds, "load_pos_kitchen_printer_master")
            Me.DataGridView1.DataSource = ds
            Me.DataGridView1.DataMember = "load_pos_kitchen_printer_master"
            ' Hides the key columns from view while keeping them in the bound rows.
            Me.DataGridView1.Columns("pos_kitchen_printer_id").Visible = False
            Me.DataGridView1.Columns("branch_master_id").Visible = False
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Function
    Public Sub load_sys_branch_master(company_master_id As Integer)
        Try
            Dim ds_account As New DataSet
            Dim str As String = "load_sys_branch_master"
            Dim cmd As SqlCommand = New SqlCommand(str, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@company_master_id", company_master_id)

            Dim da As SqlDataAdapter = New SqlDataAdapter(cmd)
            da.Fill(ds_account, "load_sys_branch_master")
            Me.cmb_branches.DataSource = ds_account.Tables("load_sys_branch_master")
            ' Only the exact lowercase "arabic" picks Arabic names, and any other value shows
            ' English.
            If Selected_Language = "arabic" Then
                Me.cmb_branches.DisplayMember = "branch_master_ar_name"
            Else
                Me.cmb_branches.DisplayMember = "branch_master_en_name"
            End If
            Me.cmb_branches.ValueMember = "branch_master_id"

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' While DataSource is bound before ValueMember is set, SelectedValue can be a DataRowView
    ''' rather than an id. IsNumeric skips those events, so only real ids reload the branches.
    ''' </summary>
    Private Sub cmb_company_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_company.SelectedValueChanged
        If IsNumeric(cmb_company.SelectedValue) Then
            load_sys_branch_master(CInt(cmb_company.SelectedValue))
        End If
    End Sub
    Function load_sys_company_master()
        Try

            Dim str As String = "load_sys_company_master"
            Dim sqlcom As SqlCommand = New SqlCommand(str, Connect)
            sqlcom.CommandType = CommandType.StoredProcedure
            Dim DataAdapter As SqlDataAdapter = New SqlDataAdapter(sqlcom)
            Dim ds As New DataSet
            DataAdapter.Fill(ds, "load_sys_company_master")
            Me.cmb_company.DataSource = ds.Tables("load_sys_company_master")
            If Selected_Language = "arabic" Then
                Me.cmb_company.DisplayMember = "company_master_ar_name"
            Else
                Me.cmb_company.DisplayMember = "company_master_en_name"
            End If
            Me.cmb_company.ValueMember = "company_master_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Function
    Private Sub btn_sub_add_Click(sender As Object, e As EventArgs) Handles btn_sub_add.Click
        ' With no row selected, the click does nothing and the form stays open.
        If Me.DataGridView1.SelectedRows.Count > 0 Then
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub frm_printers_Load(sender As Object, e As EventArgs) Handles Me.Load
        load_sys_company_master()
        ' Depends on the company combo filled just above. With an empty list, SelectedValue is
        ' Nothing and CInt turns it into 0, so branches for company 0 are queried.
        load_sys_branch_master(CInt(cmb_company.SelectedValue))
        load_pos_kitchen_printer_master(CInt(cmb_branches.SelectedValue))

    End Sub

    Private Sub btn_sub_delete_Click(sender As Object, e As EventArgs) Handles btn_sub_delete.Click
        ' Closes the form as cancelled whatever the grid selection is.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmb_branches_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_branches.SelectedValueChanged
        If IsNumeric(cmb_branches.SelectedValue) Then
            load_pos_kitchen_printer_master(CInt(cmb_branches.SelectedValue))
        End If
    End Sub
End Class
