' Edits price list master records and which branches each list applies to, in a Windows form over
' SQL Server. Loading fills one shared DataSet with the lists, the existing branch links and all
' branches, and binds the two grids to it. Picking a list row copies its fields into the editors
' and ticks its linked branches. Saving writes the list and rebuilds its branch links in one
' transaction, then reloads everything. Deleting is refused for lists already in use and offers to
' deactivate them instead.
Imports System.Data.SqlClient
Public Class frm_price_list_names
    Dim id As Integer
    ''' <summary>
    ''' Shared by every method: table 0 holds the price lists, table 1 the branch-to-list links, and
    ''' table 2 the branches with a Select flag.
    ''' </summary>
    Dim mydst As DataSet
    ''' <summary>
    ''' Holds 0 for a new, unsaved list; any other value names the list being edited.
    ''' </summary>
    Public price_list_master_id As Integer
    Dim myTrans As SqlTransaction
    ''' <summary>
    ''' Set by delete_inv_price_master so the delete button handler can stop before reloading and
    ''' reporting success.
    ''' </summary>
    Dim delete_failed As Boolean
#Region "Functions"
    Function load_price_list_types()
        Dim sql As String
        Dim cmd As SqlCommand
        Dim sqlDa As SqlDataAdapter
        Dim DS As DataSet
        Try
            sql = "load_inv_price_list_types"
            cmd = New SqlCommand(sql, conn.Get_Connection())
            cmd.CommandType = CommandType.StoredProcedure
            sqlDa = New SqlDataAdapter(cmd)
            DS = New DataSet
            sqlDa.Fill(DS, "load_inv_price_list_types")
            ' Binding shows the English type name while SelectedValue carries the type id that the
            ' save sends.
            cmb_type.DataSource = DS.Tables("load_inv_price_list_types")
            cmb_type.DisplayMember = "price_list_type_en_name"
            cmb_type.ValueMember = "price_list_type_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function
    'load price_list_master
    'then view it to the data grid view
    Public Sub load_price_list_master()
        Try
            Dim db_conn As SqlConnection
            Dim sql As String
            Dim cmd As SqlCommand
            Dim adapter As SqlDataAdapter
            db_conn = conn.Get_Connection()
            mydst = New DataSet

            ' Three result sets in one batch; convert(bit,0) gives every branch an unticked Select
            ' column for the branch checkbox grid.
            sql = "select price_list_master_id ,price_list_type_id,price_list_master_en_name ,price_list_master_ar_name  , price_list_master_descr  ,active from inv_price_list_master ;select * from sys_branch_price_list;select *,convert(bit,0) as [Select] from sys_branch_master"
            cmd = New SqlCommand(sql, db_conn)
            cmd.CommandType = CommandType.Text
            adapter = New SqlDataAdapter(cmd)
            ' The first result set gets this table name, and the next two are named with a 1 and 2
            ' suffix, so later code reaches them by index instead.
            adapter.Fill(mydst, "load_inv_price_list_master")
            If Not IsNothing(db_conn) Then

                If db_conn.State = ConnectionState.Open Then

                    ' This empties every connection pool in the process, not only the one behind
                    ' this connection.
                    SqlConnection.ClearAllPools()
                    db_conn.Close()

                End If

                db_conn.Dispose()

            End If
            cmd.Dispose()
            DataGridView1.DataSource = mydst
            DataGridView1.DataMember = "load_inv_price_list_master"


            DataGridView1.Columns("price_list_master_id").Visible = False
            DataGridView1.Columns("price_list_type_id").Visible = False
            DataGridView1.Columns("active").Visible = False

            DataGridView2.DataSource = mydst
            ' Shows the branch table, and only its name and Select columns are visible; only
            ' Select can be edited.
            DataGridView2.DataMember = mydst.Tables(2).TableName
            For Each col As DataGridViewColumn In DataGridView2.Columns
                col.Visible = False
                col.ReadOnly = True
            Next
            DataGridView2.Columns("branch_master_en_name").Visible = True
            DataGridView2.Columns("Select").Visible = True
            DataGridView2.Columns("Select").ReadOnly = False
            DataGridView1.CurrentCell = Nothing
            DataGridView1.ClearSelection()
            ' Resets the id to 0 and the ticks, so after a reload nothing is being edited until a
            ' row is picked.
            Clear_form()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    'update new record 
    Sub update_price_list_master()
        Dim cmd As SqlCommand = Connect.CreateCommand
        Dim original_id As Integer = price_list_master_id
        cmd.CommandType = CommandType.StoredProcedure
        ' The list row and its branch links commit or fail together on the shared Connect
        ' connection.
        myTrans = Connect.BeginTransaction()
        cmd.Connection = Connect
        cmd.Transaction = myTrans
        Try
            cmd.Parameters.Clear()
            cmd.CommandText = "update_inv_price_list_master"
            cmd.CommandType = CommandType.StoredProcedure

            ' InputOutput lets the procedure hand back the id it creates when 0 is sent, for
            ' example 0 in and 12 out for a new list.
            cmd.Parameters.Add("@price_list_master_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@price_list_master_id").Value = price_list_master_id

            cmd.Parameters.Add("@price_list_type_id", cmb_type.SelectedValue)
            cmd.Parameters.Add("@price_list_master_en_name", txt_type_name.Text)
            cmd.Parameters.Add("@price_list_master_ar_name", txt_other_name.Text)
            cmd.Parameters.Add("@price_list_master_descr", txt_description.Text)
            cmd.Parameters.Add("@active", chk_active.Checked)
            cmd.ExecuteNonQuery()
            ' The new id is needed before the link rows are written, or they would be tied to list
            ' 0.
            If price_list_master_id = 0 Then
                price_list_master_id = cmd.Parameters("@price_list_master_id").Value
            End If

            cmd.Parameters.Clear()
            ' Links are rebuilt rather than compared: all old links for this list go first, then
            ' one row goes in per ticked branch.
            cmd.CommandText = "delete sys_branch_price_list where price_list_master_id=" & price_list_master_id
            cmd.CommandType = CommandType.Text
            cmd.ExecuteNonQuery()

            ' Reads the ticks from the DataSet, so the pending grid edit must be committed first,
            ' as the save button does with EndEdit.
            For Each row As DataRow In mydst.Tables(2).Rows
                If CBool(row("Select")) Then
                    cmd.Parameters.Clear()
                    cmd.CommandText = "insert into  sys_branch_price_list (branch_master_id, company_master_id, price_list_master_id) " _
                 & " values (@branch_master_id, @company_master_id, @price_list_master_id)"
                    cmd.Parameters.Add("@branch_master_id", row("branch_master_id"))
                    cmd.Parameters.Add("@company_master_id", company_master_id)
                    cmd.Parameters.Add("@price_list_master_id", price_list_master_id)
                    cmd.ExecuteNonQuery()

                End If
            Next

            myTrans.Commit()
            myTrans.Dispose()
            cmd.Dispose()
            MsgBox("Successfully updated record", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            ' Reloading refreshes both grids and clears the form, so the saved list is no longer
            ' selected.
            load_price_list_master()
            Clear_form()
        Catch ex As Exception


            Try
                ' After a failure the form gets back the id it held before the save, so a later
                ' save sends the same id.
                price_list_master_id = original_id
                ' Disposing an uncommitted SqlTransaction rolls it back, so neither the list row
                ' nor its links are kept.
                myTrans.Dispose()
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)

            Catch ex2 As SqlException
                If Not myTrans.Connection Is Nothing Then
                    Console.WriteLine("An exception of type " + ex2.GetType().ToString() +
                                      " was encountered while attempting to roll back the transaction.")
                End If

            End Try

            Console.WriteLine("An exception of type " + ex.GetType().ToString() +
                          "was encountered while inserting the data.")
            Console.WriteLine("Neither record was written to database.")
        Finally
            myTrans.Dispose()
        End Try
    End Sub
#End Region

#Region "Events"
    Private Sub frm_price_list_names_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not Me.DesignMode Then
            load_price_list_types()
            ' Types load first so the combo box already has its values when a row is picked.
            load_price_list_master()
        End If
    End Sub
    'when the selection changed display data related to this selection
    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView1.SelectionChanged
        If Not IsNothing(DataGridView1.CurrentRow) Then
            ' Clear_form unticks every branch first; otherwise ticks from the previously picked
            ' list would remain.
            Clear_form()
            Dim row As DataGridViewRow
            row = DataGridView1.CurrentRow
            price_list_master_id = row.Cells("price_list_master_id").Value
            cmb_type.SelectedValue = row.Cells("price_list_type_id").Value
            txt_type_name.Text = IsNull(row.Cells("price_list_master_en_name").Value, "")
            txt_other_name.Text = IsNull(row.Cells("price_list_master_ar_name").Value, "")
            txt_description.Text = IsNull(row.Cells("price_list_master_descr").Value, "")
            chk_active.Checked = IsNull(row.Cells("Active").Value, 1)

            For Each rw As DataRow In mydst.Tables(2).Rows
                ' Ticks a branch when a link row matches both ids, for example the filter
                ' price_list_master_id=5 and branch_master_id=3 for list 5 and branch 3.
                If mydst.Tables(1).Select("price_list_master_id=" & price_list_master_id & " and branch_master_id=" & rw("branch_master_id")).Length > 0 Then
                    rw("Select") = True
                End If
            Next

        End If
    End Sub
    'clear for insert new record
    Sub Clear_form()
        Me.price_list_master_id = 0
        txt_type_name.Text = ""
        txt_other_name.Text = ""
        chk_active.Checked = True
        ' Guards against a DataSet with no tables; when tables exist, table 2 must be the branch
        ' table.
        If mydst.Tables.Count > 0 Then
            For Each rw As DataRow In mydst.Tables(2).Rows
                rw("Select") = False
            Next
        End If
    End Sub
    Private Sub ToolStripButton5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_clear_record.Click
        Clear_form()
    End Sub
    'check if the name is already exist
    Public Function check_doublicate_name() As Boolean
        Dim sql As String
        Dim cmd As SqlCommand
        Dim DA As SqlDataAdapter
        Dim ds As DataSet
        Try
            sql = "check_inv_price_list_master"
            cmd = New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@price_list_master_id", Me.price_list_master_id)
            cmd.Parameters.Add("@price_list_master_en_name", txt_type_name.Text)
            cmd.Parameters.Add("@price_list_master_ar_name", txt_other_name.Text)
            cmd.Parameters.Add("@checktype", "doublicateename")
            DA = New SqlDataAdapter(cmd)
            ds = New DataSet
            DA.Fill(ds, "check_inv_price_list_master")

            ' A returned row whose two counts are both zero reaches the end of the function, which
            ' yields False for a Boolean function.
            If ds.Tables(0).Rows.Count > 0 Then
                If ds.Tables(0).Rows(0)("en_name") > 0 Then
                    MsgBox("This name " & txt_type_name.Text & " is already exist.", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    txt_type_name.Focus()
                    Return True
                ElseIf ds.Tables(0).Rows(0)("ar_name") > 0 Then
                    MsgBox("This name  " & txt_other_name.Text & " is already exist.", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    txt_other_name.Focus()
                    Return True
                End If

            Else
                Return False
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function
    'check if the tpe is used or not to prevent delete it for that 
    Public Function check_used_type() As Boolean
        Dim sql As String
        Dim cmd As SqlCommand
        Dim DA As SqlDataAdapter
        Dim ds As DataSet
        Try
            sql = "check_inv_price_list_master"
            cmd = New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            ' Asks the same procedure whether anything refers to this list; used_counter above
            ' zero means it is in use.
            cmd.Parameters.Add("@price_list_master_id", price_list_master_id)
            cmd.Parameters.Add("@checktype", "used")
            DA = New SqlDataAdapter(cmd)
            ds = New DataSet
            DA.Fill(ds, "check_inv_price_list_master")
            If ds.Tables(0).Rows.Count > 0 Then
                If ds.Tables(0).Rows(0)("used_counter") > 0 Then
                    Return True
                End If
            Else
                Return False
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            ' A failed check counts as in use, so the caller will not try to delete.
            Return True
        End Try
    End Function
    'save  the data to insert into posting in update function
    'check en_name is enterd and empty is not allowed
    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click
        ' Only the English name is required; the other name is filled from it on validation when
        ' left empty.
        If txt_type_name.Text = "" Then
            MsgBox("Please,fill type name", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            txt_type_name.Focus()
            Exit Sub
        End If
        ' Commits a checkbox click still being edited, so the tick reaches the DataRow that the
        ' save reads.
        DataGridView2.EndEdit()
        update_price_list_master()

    End Sub
    'Delete price master on the database 
    Public Sub delete_inv_price_master(price_list_type_id As Integer)
        Dim sql As String
        Dim cmd As SqlCommand

        ' Reset on every call so an earlier failure does not block a later delete.
        delete_failed = False
        Try
            sql = "delete_inv_price_list_master"
            cmd = New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@price_list_master_id", price_list_type_id)
            cmd.ExecuteNonQuery()


        Catch ex As Exception
            delete_failed = True
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    'if the price list is used it is deactivated instead of deleted
    Private Sub btn_delete_record_Click(sender As Object, e As EventArgs) Handles btn_delete_record.Click
        ' Compares with Nothing, which for an Integer is 0, the id of an unsaved or cleared form.
        If price_list_master_id = Nothing Then
            Exit Sub
        End If
        If MsgBox("are you sure you want to delete selected price list?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = DialogResult.Yes Then
            ' A used list is never deleted; the only option is to untick active and save it
            ' through the save button handler.
            If check_used_type() Then
                If MsgBox("This price list is already used you can not delete it,but you can deactivate. are you want to activate it", MsgBoxStyle.YesNo, MessageBoxIcon.None) = DialogResult.Yes Then
                    chk_active.Checked = False
                    ' Calling the save handler reuses its required-name check, so an empty English
                    ' name stops the deactivation.
                    btn_update_record_Click(sender, New EventArgs)
                    load_price_list_master()
                    Exit Sub
                Else
                    Exit Sub

                End If
            End If
            delete_inv_price_master(price_list_master_id)
            ' The delete method has already shown the error, so this only skips the reload and the
            ' success message.
            If delete_failed Then
                Exit Sub
            End If
            load_price_list_master()
            MsgBox("successfully deleted", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        Else
            Exit Sub
        End If

    End Sub

    Private Sub txt_type_name_Validated(sender As Object, e As EventArgs) Handles txt_type_name.Validated
        If txt_other_name.Text = "" Then
            ' Runs after the English name passes validation and fills the other name only when it
            ' is empty.
            txt_other_name.Text = txt_type_name.Text
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles btn_add_price_list_type.Click
        Dim pr As New frm_price_list_type
        pr.ShowDialog()
        ' Reloads after the modal dialog closes, so a type added there appears in the combo box.
        load_price_list_types()
    End Sub


    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

#End Region

End Class
