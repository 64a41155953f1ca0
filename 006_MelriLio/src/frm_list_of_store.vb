' Lists the stores of one branch of one company in a grid, and lets the user add, rename or delete
' a store through three text boxes. Loading the form fills the company combo. A change of company
' value fills the branch combo, and a change of branch index reloads the grid; the form load also
' reloads the grid directly. Double-clicking a row copies its id and names into the boxes. Save
' and delete both act on the id box together with the two combo values, then reload the grid. Each
' database call takes its own connection from Get_Connection and closes it afterward.
Imports System.Data.SqlClient
Public Class frm_list_of_store

    Private branch_master_id As Int32
    Public company_master_id As Int32

#Region "Display"
    ''' <summary>
    ''' Holds the latest store query result, replaced on every reload. It is bound to the grid under
    ''' the table name "load_sys_branch_store_master", which the DataMember below must match.
    ''' </summary>
    Private dst_sys_branch_store_master As DataSet
    ''' <summary>
    ''' The parameters hide the form fields of the same names, so the query uses the values passed
    ''' in. Fill opens a closed connection itself and closes it again.
    ''' </summary>
    Function load_sys_branch_store_master(branch_master_id As Int32, company_master_id As Int32)
        Try
            Dim conn As SqlConnection = Get_Connection()
            Dim strQuery As String = "select * from sys_branch_store_master where branch_master_id=@branch_master_id and  company_master_id=@company_master_id"
            Dim cmd As New SqlCommand(strQuery, conn)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.Parameters.Add("@company_master_id", company_master_id)
            Dim adpt As New SqlDataAdapter(cmd)
            dst_sys_branch_store_master = New DataSet
            adpt.Fill(dst_sys_branch_store_master, "load_sys_branch_store_master")
            If Not (IsNothing(conn)) Then
                If conn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    conn.Close()
                End If
                conn.Dispose()
            End If
            cmd.Dispose()
            Me.DataGridView1.DataSource = dst_sys_branch_store_master
            Me.DataGridView1.DataMember = "load_sys_branch_store_master"

            ' The grid builds its columns from the query's columns, so every column is hidden and
            ' only the id and the two names are shown again. A missing column name throws and ends
            ' up in the message box below.
            For Each col As DataGridViewColumn In DataGridView1.Columns
                col.Visible = False
            Next
            DataGridView1.Columns.Item("sys_store_id").Visible = True
            DataGridView1.Columns.Item("store_en_name").Visible = True
            DataGridView1.Columns.Item("store_ar_name").Visible = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Function
    ''' <summary>
    ''' DataSource is set before DisplayMember and ValueMember, so the combo's change events fire
    ''' first with bound rows rather than ids.
    ''' </summary>
    Function load_sys_company_master()
        Try
            Dim conn As SqlConnection = Get_Connection()
            Dim strQuery As String = "load_sys_company_master"
            Dim cmd As New SqlCommand(strQuery, conn)
            cmd.CommandType = CommandType.StoredProcedure
            Dim adpt As New SqlDataAdapter(cmd)
            Dim dst_load_sys_company_master As New DataSet
            adpt.Fill(dst_load_sys_company_master, "load_sys_company_master")
            If Not (IsNothing(conn)) Then
                If conn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    conn.Close()
                End If
                conn.Dispose()
            End If
            cmd.Dispose()


            Me.cmb_company.DataSource = dst_load_sys_company_master.Tables("load_sys_company_master")
            ' Any Selected_Language value other than "arabic" shows the English names.
            If Selected_Language = "arabic" Then
                Me.cmb_company.DisplayMember = "company_master_ar_name"
            Else
                Me.cmb_company.DisplayMember = "company_master_en_name"
            End If
            ' Setting ValueMember raises ValueMemberChanged, which
            ' cmb_company_SelectedValueChanged also handles, so the branches load here with a real
            ' company id.
            Me.cmb_company.ValueMember = "company_master_id"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Function

    Sub load_sys_branch_master(company_master_id As Int32)
        Try

            Dim dst_branch_master As New DataSet
            Dim conn As SqlConnection = Get_Connection()
            Dim strQuery As String = "load_sys_branch_master"
            Dim cmd As New SqlCommand(strQuery, conn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@company_master_id", company_master_id)
            Dim adpt As New SqlDataAdapter(cmd)

            adpt.Fill(dst_branch_master, "load_sys_branch_master")
            If Not (IsNothing(conn)) Then
                If conn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    conn.Close()
                End If
                conn.Dispose()
            End If
            cmd.Dispose()

            ' Binding the new table raises SelectedIndexChanged on cmb_branches, which reloads the
            ' grid once a branch id is available.
            Me.cmb_branches.DataSource = dst_branch_master.Tables("load_sys_branch_master")
            If Selected_Language = "arabic" Then
                Me.cmb_branches.DisplayMember = "branch_master_ar_name"
            Else
                Me.cmb_branches.DisplayMember = "branch_master_en_name"
            End If
            Me.cmb_branches.ValueMember = "branch_master_id"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Sub
#End Region

#Region "Form Load"
    Private Sub frm_list_of_store_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Not Me.DesignMode Then
            ' Clearing first puts 0 in the id box, so a save made straight after opening inserts a
            ' new store.
            Clear_form()
            load_sys_company_master()
            ' The grid is loaded explicitly because the combo events may have fired before
            ' ValueMember was set, and those were skipped.
            load_sys_branch_store_master(cmb_branches.SelectedValue, cmb_company.SelectedValue)
        End If
    End Sub

    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        ' CurrentRow is Nothing when the grid has no rows, so nothing is copied.
        If IsNothing(Me.DataGridView1.CurrentRow) Then Exit Sub
        With Me.DataGridView1.CurrentRow
            ' The id is read without a fallback, unlike the two names.
            txt_depart_id.Text = .Cells("sys_store_id").Value
            txt_depart_en_name.Text = IsNull(.Cells("store_en_name").Value, "")
            txt_depart_ar_name.Text = IsNull(.Cells("store_ar_name").Value, "")
        End With
    End Sub
#End Region

#Region "Clear Form"
    Sub Clear_form()
        branch_master_id = 0
        Me.txt_depart_ar_name.Text = Nothing
        Me.txt_depart_en_name.Text = Nothing
        ' An id of 0 tells the save query to generate a new store id.
        Me.txt_depart_id.Text = 0
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles btn_clear_record.Click
        Clear_form()
    End Sub
#End Region

#Region "Update"
    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click
        ' Only the English name is required; the Arabic name may be empty.
        If txt_depart_en_name.Text = "" Then
            MsgBox("Please,enter store name!")
            Exit Sub
        End If
        Try
            update_sys_branch_store_master()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Function check_doublicate_name() As Boolean

    End Function


    Private Sub cmb_company_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_company.SelectedValueChanged, cmb_company.ValueMemberChanged
        ' Until ValueMember is set, SelectedValue is the bound row rather than an id, and this
        ' check skips those events.
        If IsNumeric(cmb_company.SelectedValue) Then
            load_sys_branch_master(cmb_company.SelectedValue)
        End If
    End Sub

    Private Sub cmb_branches_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_branches.SelectedIndexChanged
        If IsNumeric(cmb_branches.SelectedValue) Then
            load_sys_branch_store_master(cmb_branches.SelectedValue, cmb_company.SelectedValue)
        End If
    End Sub
    ''' <summary>
    ''' Inserts or renames the store in one batch, keyed by the id box plus the selected company and
    ''' branch. The id the row ends up with is written back into the id box.
    ''' </summary>
    Sub update_sys_branch_store_master()
        Dim conn As SqlConnection = Get_Connection()
        Dim Sql_Query As String = Nothing
        Dim dst As New DataSet
        ' @check is the number of rows already holding this id in this branch and company. Zero
        ' means insert, and more means update the names.
        Sql_Query = "declare @check int ; set @check = (select count(sys_store_id) from sys_branch_store_master where sys_store_id=@sys_store_id and branch_master_id=@branch_master_id and company_master_id=@company_master_id);"
        ' For a new store with id 0, the id becomes the branch's highest id plus one. With ids 1,
        ' 2 and 5 it becomes 6; with no stores, isnull gives 0, so the id is 1. A nonzero id that
        ' does not exist yet is inserted as typed.
        Sql_Query &= "if @check = 0  begin    if @sys_store_id= 0   begin  set @sys_store_id = isnull((select max(sys_store_id) from sys_branch_store_master where branch_master_id=@branch_master_id and company_master_id=@company_master_id),0)+1 end "
        Sql_Query &= "insert into sys_branch_store_master (sys_store_id,company_master_id,branch_master_id,store_en_name,store_ar_name)  values ( @sys_store_id,@company_master_id,@branch_master_id,@store_en_name,@store_ar_name);  end "
        Sql_Query &= "if @check > 0   begin   update sys_branch_store_master set store_en_name= @store_en_name,store_ar_name=@store_ar_name  where sys_store_id=@sys_store_id and branch_master_id=@branch_master_id and company_master_id=@company_master_id ;  end "
        ' The id the store was saved under comes back to the Store ID box, so a second save renames it.
        Sql_Query &= "select @sys_store_id"
        Dim cmd As New SqlCommand(Sql_Query, conn)
        cmd.CommandType = CommandType.Text
        ' The id box text is sent as a string and converted by SQL Server where it is compared and
        ' stored.
        cmd.Parameters.Add("@sys_store_id", CObj(txt_depart_id.Text))
        cmd.Parameters.Add("@company_master_id", cmb_company.SelectedValue)
        cmd.Parameters.Add("@branch_master_id", cmb_branches.SelectedValue)
        cmd.Parameters.Add("@store_en_name", CObj(txt_depart_en_name.Text))
        cmd.Parameters.Add("@store_ar_name", CObj(txt_depart_ar_name.Text))
        Try
            ' ExecuteScalar needs the connection to be open already, since unlike Fill it does not
            ' open it.
            txt_depart_id.Text = cmd.ExecuteScalar()
        Finally
            If Not (IsNothing(conn)) Then
                If conn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    conn.Close()
                End If
                conn.Dispose()
            End If
            cmd.Dispose()
        End Try

        ' The grid is reloaded only after the save succeeded. A failure skips this and reaches the
        ' message box in btn_update_record_Click.
        load_sys_branch_store_master(cmb_branches.SelectedValue, cmb_company.SelectedValue)
    End Sub
#End Region

#Region "Delete"
    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' Deletes the store named by the id box in the selected company and branch, after a Yes/No
    ''' confirmation.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Try
            If MsgBox("Are you sure want to delete selected store?", MsgBoxStyle.YesNo) = DialogResult.Yes Then
                Dim conn As SqlConnection = Get_Connection()
                Dim Sql_Query As String = Nothing
                Dim dst As New DataSet
                ' The id comes from the text box, not from the grid's current row. After a clear
                ' it is 0, so only a row stored under id 0 would match.
                Sql_Query = "delete sys_branch_store_master where sys_store_id=@sys_store_id and branch_master_id=@branch_master_id and company_master_id=@company_master_id"

                Dim cmd As New SqlCommand(Sql_Query, conn)
                cmd.CommandType = CommandType.Text
                cmd.Parameters.Add("@sys_store_id", CObj(txt_depart_id.Text))
                cmd.Parameters.Add("@company_master_id", cmb_company.SelectedValue)
                cmd.Parameters.Add("@branch_master_id", cmb_branches.SelectedValue)
                Try
                    cmd.ExecuteNonQuery()
                Finally
                    If Not (IsNothing(conn)) Then
                        If conn.State = ConnectionState.Open Then
                            SqlConnection.ClearAllPools()
                            conn.Close()
                        End If
                        conn.Dispose()
                    End If
                    cmd.Dispose()
                End Try
                ' The grid is reloaded only when the user confirmed and the delete did not throw.
                load_sys_branch_store_master(cmb_branches.SelectedValue, cmb_company.SelectedValue)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Closes the form without saving anything pending in the text boxes.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Me.Close()
    End Sub
#End Region
End Class
