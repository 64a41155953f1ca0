' Maintains the order-mode records of each branch. It fills combo boxes with price lists,
' companies and branches, shows the selected branch's modes in a grid, and saves, clears or
' deletes the mode being edited. Choosing a company reloads the branch list, and choosing a branch
' reloads the grid. Double-clicking a grid row copies that row into the edit controls. Saving
' writes them back in one transaction: an update-or-insert, then an image update keyed by the id
' the first statement returns. Apart from the price-list load, every query uses the shared
' Connect, which BeginTransaction, ExecuteScalar, ExecuteNonQuery and ExecuteReader need already
' open.
Imports System.Data.SqlClient
Imports System

Public Class frm_sys_branch_order_mode
    Inherits myform
    ''' <summary>
    ''' Within this class it is only ever set to 0, by Clear_form. It serves as the fallback branch
    ''' in the double-click handler and as the guard in btn_delete_record_Click.
    ''' </summary>
    Dim branch_master_id As Integer
    ''' <summary>
    ''' load_sys_branch_master takes a parameter of the same name, which hides this field inside
    ''' that method.
    ''' </summary>
    Public company_master_id As Integer
    ''' <summary>
    ''' Replaced with a fresh DataSet on every grid load, so the grid holds only the branch loaded
    ''' last.
    ''' </summary>
    Dim dst_pos_job_order_mode_list As DataSet
    ''' <summary>
    ''' Holds the transaction of the current save. update_pos_job_order_mode_list creates it and
    ''' disposes it.
    ''' </summary>
    Dim myTrans As SqlTransaction

    ''' <summary>
    ''' Unlike the other loaders, this opens its own connection through conn.Get_Connection and
    ''' closes it once the adapter has filled the DataSet.
    ''' </summary>
    Sub load_price_list_master()
        Try
            Dim Connect As SqlConnection = conn.Get_Connection()
            Dim dst_inv_price_list_master As New DataSet
            Dim sql As String = "select price_list_master_id ,price_list_master_en_name " & _
            " from inv_price_list_master " & _
            " where isnull(active,1)=1 ;"

            Dim sql_comm As New SqlCommand(sql, Connect)
            sql_comm.CommandType = CommandType.Text
            Dim adapter As New SqlDataAdapter(sql_comm)
            adapter.Fill(dst_inv_price_list_master, "load_inv_price_list_master")

            If Not IsNothing(Connect) Then
                If (Connect.State = ConnectionState.Open) Then
                    ' ClearAllPools empties every connection pool in the process, not just the
                    ' pool this connection came from.
                    SqlConnection.ClearAllPools()
                    Connect.Close()
                End If

                Connect.Dispose()
            End If
            sql_comm.Dispose()
            ' Adds an id 0 "Non" entry so a mode can have no price list. Clear_form selects it,
            ' and the double-click handler falls back to it when the row's price list is null.
            dst_inv_price_list_master.Tables(0).Rows.Add(0, "Non")
            cmb_price_list.DataSource = dst_inv_price_list_master.Tables(0)
            cmb_price_list.ValueMember = "price_list_master_id"
            cmb_price_list.DisplayMember = "price_list_master_en_name"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)

        End Try
    End Sub
    ''' <summary>
    ''' Binds the grid to every column of the branch's modes. The double-click handler reads cells
    ''' by these column names. Branch changes, saves and deletes all call this method.
    ''' </summary>
    Public Function load_pos_job_order_mode_list(ByVal branch_master_id As Integer)
        Try

            Dim sql As String = "select * from pos_job_order_mode_list where branch_master_id=@branch_master_id"
            Dim sql_comm As New SqlCommand(sql, Connect)
            sql_comm.CommandType = CommandType.Text
            sql_comm.Parameters.Add("@branch_master_id", branch_master_id)
            Dim adapter As New SqlDataAdapter(sql_comm)
            dst_pos_job_order_mode_list = New DataSet
            adapter.Fill(dst_pos_job_order_mode_list, "pos_job_order_mode_list")
            DataGridView1.DataSource = dst_pos_job_order_mode_list
            DataGridView1.DataMember = "pos_job_order_mode_list"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' The display column follows Selected_Language, and the value column is always
    ''' company_master_id.
    ''' </summary>
    Public Function load_sys_company_master()
        Try

            Dim sp_name As String = "load_sys_company_master"
            Dim sql_comm As New SqlCommand(sp_name, Connect)
            sql_comm.CommandType = CommandType.StoredProcedure
            Dim adapter As New SqlDataAdapter(sql_comm)
            Dim ds = New DataSet
            adapter.Fill(ds, "load_sys_company_master")
            ' DataSource is set before ValueMember. In that gap SelectedValue is the bound
            ' DataRowView itself, which is why the company change handler ignores DataRowView
            ' values.
            cmb_company.DataSource = ds.Tables("load_sys_company_master")
            If Selected_Language = "arabic" Then
                cmb_company.DisplayMember = "company_master_ar_name"
            Else
                cmb_company.DisplayMember = "company_master_en_name"
            End If

            cmb_company.ValueMember = "company_master_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Loads the branches of one company into cmb_branches. Setting the DataSource and ValueMember
    ''' fires the branch handler, which reloads the grid.
    ''' </summary>
    Public Sub load_sys_branch_master(ByVal company_master_id As Integer)
        Try
            Dim ds = New DataSet
            Dim sp_name As String = "load_sys_branch_master"
            Dim sql_comm As New SqlCommand(sp_name, Connect)
            sql_comm.CommandType = CommandType.StoredProcedure
            sql_comm.Parameters.Add("@company_master_id", company_master_id)
            Dim adapter As New SqlDataAdapter(sql_comm)
            adapter.Fill(ds, "load_sys_branch_master")
            cmb_branches.DataSource = ds.Tables("load_sys_branch_master")
            If Selected_Language = "arabic" Then
                cmb_branches.DisplayMember = "branch_master_ar_name"
            Else
                cmb_branches.DisplayMember = "branch_master_en_name"
            End If

            cmb_branches.ValueMember = "branch_master_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub


    Public Sub update_pos_job_order_mode_list()
        Dim sp_comm As SqlCommand
        sp_comm = Connect.CreateCommand
        sp_comm.CommandType = CommandType.StoredProcedure
        myTrans = Connect.BeginTransaction
        sp_comm.Connection = Connect
        sp_comm.Transaction = myTrans
        ' Overrides the StoredProcedure type set above, because the batch is plain SQL text.
        sp_comm.CommandType = CommandType.Text
        Dim sql As String
        Try
            sql += "declare @counter int ;"
            sql += "declare @new_id int ;"
            ' The new id is one more than the highest id in the table, e.g. ids 1, 2 and 7 give 8.
            ' On an empty table max() is NULL and counts as 0, so the first id is 1.
            sql += "set @new_id = 1+isnull((select max(job_order_mode_id) from  pos_job_order_mode_list),0);"
            ' Counts existing rows with the id from txt_id. Editing row 5 gives 1, so the row is
            ' updated. A cleared form has id 0, which normally gives 0, so the row is inserted
            ' under @new_id.
            sql += "set @counter =(select count(job_order_mode_id) from pos_job_order_mode_list where job_order_mode_id=@job_order_mode_id) ;"
            sql += "if @counter > 0 begin    " &
        "update pos_job_order_mode_list set  job_order_mode_en_name=@job_order_mode_en_name,job_order_mode_ar_name=@job_order_mode_ar_name, " & _
        "assign_to=@assign_to, branch_master_id=@branch_master_id, sort=@sort, " & _
        "srv_percentage=@srv_percentage, srv_amount=@srv_amount, company_master_id=@company_master_id, " & _
        "ask_waiter_id=@ask_waiter_id ,count_of_receipt_copy=@count_of_receipt_copy,count_of_done_copy=@count_of_done_copy,print_with_additional_order=@print_with_additional_order ,price_list_master_id=@price_list_master_id " & _
        " where job_order_mode_id=@job_order_mode_id   end ;"
            sql += "if  @counter =0 begin  " & _
                        "insert into pos_job_order_mode_list " & _
                        "(job_order_mode_id, job_order_mode_en_name, job_order_mode_ar_name, assign_to, " & _
                        "branch_master_id, sort, srv_percentage, srv_amount, company_master_id, ask_waiter_id,count_of_receipt_copy,count_of_done_copy,print_with_additional_order,price_list_master_id) " & _
                        "values (@new_id, @job_order_mode_en_name, @job_order_mode_ar_name, @assign_to, " & _
                        "@branch_master_id, @sort, @srv_percentage, @srv_amount, @company_master_id, @ask_waiter_id,@count_of_receipt_copy,@count_of_done_copy,@print_with_additional_order,@price_list_master_id)   end ;"
            ' Returns the id the batch touched: 5 for that update, or max+1 for an insert. The
            ' image statement needs this id, because txt_id still shows 0 for a new row.
            sql += "select case when @counter > 0 then @job_order_mode_id else @new_id end ;"

            sp_comm.CommandText = sql
            sp_comm.Parameters.Clear()
            sp_comm.CommandType = CommandType.Text
            sp_comm.Parameters.Add("@job_order_mode_id", txt_id.Text)
            sp_comm.Parameters.Add("@branch_master_id", cmb_branches.SelectedValue)
            sp_comm.Parameters.Add("@company_master_id", cmb_company.SelectedValue)
            sp_comm.Parameters.Add("@job_order_mode_en_name", txt_name.Text)
            sp_comm.Parameters.Add("@job_order_mode_ar_name", txt_ar_name.Text)
            ' Stores the combo's index, not a value. The double-click handler restores it as an
            ' index, so the order of the combo's items has to stay stable.
            sp_comm.Parameters.Add("@assign_to", cmb_assign_to.SelectedIndex)
            sp_comm.Parameters.Add("@sort", txt_sort.Text)
            sp_comm.Parameters.Add("@srv_percentage", mymodule.IsNull(txt_serv_per.Text, 0))
            sp_comm.Parameters.Add("@srv_amount", mymodule.IsNull(txt_serv_amt.Text, 0))
            sp_comm.Parameters.Add("@ask_waiter_id", chk_waiter.Checked)
            sp_comm.Parameters.Add("@count_of_receipt_copy", nm_receipt_after_settle.Value)
            sp_comm.Parameters.Add("@count_of_done_copy", nm_receipt_after_done.Value)
            sp_comm.Parameters.Add("@print_with_additional_order", chk_print_after_additional.Checked)
            sp_comm.Parameters.Add("@price_list_master_id", cmb_price_list.SelectedValue)
            Dim saved_id As Object = sp_comm.ExecuteScalar()

            ' The image update is a separate statement with its own parameters, so the upsert's
            ' parameters are cleared first.
            sp_comm.Parameters.Clear()
            sp_comm.CommandType = CommandType.Text


            If Not IsNothing(PictureBox1.Image) Then

                ' Copies the picture into a new Bitmap and saves it as PNG, so the stored bytes
                ' are PNG whatever format the file was loaded from.
                Dim k As New Bitmap(PictureBox1.Image)
                Dim s As New System.IO.MemoryStream
                k.Save(s, System.Drawing.Imaging.ImageFormat.Png)
                k.Dispose()

                sp_comm.CommandText = "update pos_job_order_mode_list set img = @img where job_order_mode_id=@job_order_mode_id;"
                sp_comm.Parameters.Add("@img", s.GetBuffer)
                s.Dispose()

            Else

                ' With no picture shown, the saved row's image is cleared rather than left as it
                ' was.
                sp_comm.CommandText = "update pos_job_order_mode_list set img = null where job_order_mode_id=@job_order_mode_id;"


            End If
            sp_comm.Parameters.Add("@job_order_mode_id", saved_id)
            sp_comm.CommandType = CommandType.Text

            sp_comm.ExecuteNonQuery()

            ' Commits only after both statements have run, so the field update and the image
            ' change take effect together or not at all.
            myTrans.Commit()
            myTrans.Dispose()
            MsgBox("Updated successfully", MsgBoxStyle.OkOnly, MessageBoxIcon.None)

            load_pos_job_order_mode_list(cmb_branches.SelectedValue)
            ' Also refreshes frmsplash's own copy of the mode list so it sees the change.
            frmsplash.load_pos_job_order_mode_list()

        Catch ex As Exception
            ' The transaction is disposed without a commit, and disposing an uncommitted
            ' SqlTransaction rolls it back. The user sees only the error message.
            Try
                myTrans.Dispose()
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Catch ex2 As SqlException
                If Not myTrans.Connection Is Nothing Then
                    Console.WriteLine("An exception of type " + ex2.GetType().ToString() + _
                     " was encountered while attempting to roll back the transaction.")
                End If
            End Try
            Console.WriteLine("An exception of type " + ex.GetType().ToString() + _
                  "was encountered while inserting the data.")
            Console.WriteLine("Neither record was written to database.")
        Finally
            myTrans.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Decodes the stored image bytes and copies them into a new Bitmap, so the returned image no
    ''' longer depends on the memory stream once it is disposed. An empty array returns Nothing. A
    ''' decode error shows a message, and the function returns Nothing because no result was set.
    ''' </summary>
    Public Function Load_Pic(ByVal b() As Byte) As Image
        Try
            If Not IsDBNull(b) Then
                If b.Length > 0 Then
                    Dim Pic As New IO.MemoryStream(b, True)
                    Pic.Write(b, 0, b.Length)
                    Using inner As New Bitmap(Pic)
                        Load_Pic = New Bitmap(inner)
                    End Using
                    Pic.Dispose()
                Else
                    Load_Pic = Nothing
                End If
            Else
                Load_Pic = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub frm_sys_branch_order_mode_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Skips database loading in the designer, where the connection and data do not exist.
        If Not Me.DesignMode Then
            ' Price lists load first. Loading companies fires cmb_company's SelectedValueChanged
            ' (ValueMemberChanged on Mono), which loads the branches, which in turn loads the mode
            ' list.
            load_price_list_master()
            load_sys_company_master()
        End If
    End Sub

    ''' <summary>
    ''' Copies the current row into the edit controls so that the next save updates that row under
    ''' its id.
    ''' </summary>
    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        If Not IsNothing(DataGridView1.CurrentRow) Then
            ' A failing assignment, such as a null assign_to, is skipped and the remaining fields
            ' are still filled.
            On Error Resume Next
            Dim row As DataGridViewRow
            row = DataGridView1.CurrentRow
            txt_id.Text = row.Cells("job_order_mode_id").Value
            txt_name.Text = IsNull(row.Cells("job_order_mode_en_name").Value)
            txt_ar_name.Text = IsNull(row.Cells("job_order_mode_ar_name").Value)
            chk_waiter.Checked = IsNull(row.Cells("ask_waiter_id").Value, 0)
            cmb_assign_to.SelectedIndex = row.Cells("assign_to").Value
            txt_sort.Text = IsNull(row.Cells("sort").Value, 0)
            txt_serv_per.Text = IsNull(row.Cells("srv_percentage").Value, 0)
            txt_serv_amt.Text = IsNull(row.Cells("srv_amount").Value, 0)
            ' Setting this combo fires its handler, which reloads the grid. The next line's
            ' company change fires a handler that reloads the branch list. A null branch falls
            ' back to the branch_master_id field.
            cmb_branches.SelectedValue = IsNull(row.Cells("branch_master_id").Value, branch_master_id)
            cmb_company.SelectedValue = row.Cells("company_master_id").Value
            nm_receipt_after_done.Value = IsNull(row.Cells("count_of_done_copy").Value, 0)
            nm_receipt_after_settle.Value = IsNull(row.Cells("count_of_receipt_copy").Value, 0)
            chk_print_after_additional.Checked = IsNull(row.Cells("print_with_additional_order").Value, 0)
            cmb_price_list.SelectedValue = IsNull(row.Cells("price_list_master_id").Value, 0)
            PictureBox1.Image = Nothing
            If Not IsNothing(row.Cells("print_with_additional_order").Value) Then
                PictureBox1.Image = Load_Pic(row.Cells("img").Value)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Puts the form into insert mode. With txt_id at 0, the next save's count finds no row and
    ''' inserts a new id.
    ''' </summary>
    Public Sub Clear_form()
        branch_master_id = 0
        txt_id.Text = 0
        txt_name.Text = ""
        txt_ar_name.Text = ""

        chk_waiter.Checked = False
        cmb_assign_to.SelectedIndex = 0
        txt_sort.Text = 0
        txt_serv_per.Text = 0
        txt_serv_amt.Text = 0
        ' Takes mymodule's branch_master_id, not this form's field, which was set to 0 just above.
        cmb_branches.SelectedValue = mymodule.branch_master_id
        cmb_company.SelectedValue = cmb_company.SelectedValue
        nm_receipt_after_done.Value = 0
        nm_receipt_after_settle.Value = 0
        chk_print_after_additional.Checked = False
        cmb_price_list.SelectedValue = 0
        PictureBox1.Image = Nothing
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles btn_clear_record.Click
        Clear_form()
    End Sub

    ''' <summary>
    ''' The mode name is the only input checked before saving.
    ''' </summary>
    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click
        If txt_name.Text = "" Then
            MsgBox("Please,Enter Mode Name !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Exit Sub
        End If
        update_pos_job_order_mode_list()
    End Sub
    ''' <summary>
    ''' Runs the delete_sys_branch_master stored procedure for the given id, then reloads the branch
    ''' combo. A SqlException whose ErrorCode matches the listed case gets the friendly message, and
    ''' any other gets the full exception.
    ''' </summary>
    Sub delete_inv_country_master(ByVal branch_master_id As Integer)
        Try
            Dim sp_name As String = "delete_sys_branch_master"
            Dim sp_comm As New SqlCommand(sp_name, Connect)
            sp_comm.CommandType = CommandType.StoredProcedure
            sp_comm.Parameters.Add("@branch_master_id", branch_master_id)
            sp_comm.ExecuteNonQuery()
            load_sys_branch_master(cmb_branches.SelectedValue)

            MsgBox("Successfully deleted", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        Catch ex As SqlException
            Dim err = ex.ErrorCode
            Select Case err
                Case -2146232060
                    MsgBox("This country ''is already used you can not delete it", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                Case Else
                    MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)

            End Select
        End Try
    End Sub
    ''' <summary>
    ''' Does nothing unless branch_master_id is non-zero, and asks for confirmation before deleting.
    ''' </summary>
    Private Sub btn_delete_record_Click(sender As Object, e As EventArgs)
        Try
            If branch_master_id <> 0 Then
                If MsgBox("are you sure you want to delete this branch from system?", MsgBoxStyle.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    delete_inv_country_master(branch_master_id)

                End If
            End If
        Catch ex As SqlException
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub cmb_branches_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_branches.SelectedValueChanged, cmb_branches.ValueMemberChanged
        ' IsNumeric lets through only real ids. It skips the DataRowView that SelectedValue holds
        ' while the combo is being bound.
        If IsNumeric(cmb_branches.SelectedValue) Then
            load_pos_job_order_mode_list(cmb_branches.SelectedValue)
        End If
    End Sub

    ''' <summary>
    ''' Also fires on ValueMemberChanged, so the branches load once binding sets the value column,
    ''' not just when the user picks a company.
    ''' </summary>
    Private Sub cmb_company_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_company.SelectedValueChanged, cmb_company.ValueMemberChanged
        If Not TypeOf cmb_company.SelectedValue Is DataRowView Then
            load_sys_branch_master(cmb_company.SelectedValue)
        End If

    End Sub

    ''' <summary>
    ''' Deletes the mode in txt_id only when no pos_job_order_master row references it, then reloads
    ''' the grid.
    ''' </summary>
    Private Sub btn_delete_record_Click_1(sender As Object, e As EventArgs) Handles btn_delete_record.Click
        Dim rec_count As Integer
        Try
            Dim sql As String = "select count(job_order_mode_id) as count from pos_job_order_master where job_order_mode_id=@job_order_mode_id"
            Dim comm As New SqlCommand(sql, Connect)
            comm.Parameters.Add("@job_order_mode_id", txt_id.Text)
            Dim dr As SqlDataReader
            dr = comm.ExecuteReader
            ' count() always returns one row, so rec_count holds the usage count. It stays 0 only
            ' if no row comes back.
            If dr.HasRows Then
                dr.Read()
                rec_count = dr("count")
                ' The reader must be closed before another command can run on the same connection,
                ' and the delete below depends on that.
                dr.Close()
            End If
            If rec_count > 0 Then
                MsgBox("You can not delete this mode ,its already used before ", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Else
                comm = New SqlCommand("delete from pos_job_order_mode_list where job_order_mode_id=@job_order_mode_id", Connect)
                comm.Parameters.Add("@job_order_mode_id", txt_id.Text)
                comm.ExecuteNonQuery()
                load_pos_job_order_mode_list(cmb_branches.SelectedValue)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            OpenFileDialog1.Filter = "Image Files|*.jpg;*.gif;*.png;*.bmp"
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then

                If OpenFileDialog1.FileName <> "" Then
                    Dim old_image As Image = PictureBox1.Image
                    ' The file image is copied into a new Bitmap and then disposed, so the file is
                    ' not locked while the picture is shown. The previous picture is disposed
                    ' after it has been replaced.
                    Using file_image As Image = Image.FromFile(OpenFileDialog1.FileName)
                        PictureBox1.Image = New Bitmap(file_image)
                    End Using
                    If Not IsNothing(old_image) Then old_image.Dispose()
                End If
            End If



        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Clears only the displayed picture. The next save then sets the row's img to null.
        PictureBox1.Image = Nothing

    End Sub
End Class
