''' <summary>
''' A Windows form that lets the user pick a company and one of its branches, then view and edit
''' that branch's payment types in a grid, and save them to SQL Server in one transaction. Loading
''' cascades from one step to the next. Load fills the company combo, the company handler fills the
''' branch combo, and the branch handler fills the grid from a DataSet kept in a field. Add and Edit
''' gather values through a frm_branch_payment_type dialog and write them into that DataSet, where
''' rows read from the database carry status "old" and added rows carry "new". Save walks every row,
''' storing its image first and then inserting or updating the payment type, while deleting an
''' existing row goes to the database at once.
''' </summary>
Public Class frm_sys_branch_master_payment_types
    ''' <summary>
    ''' Read by btn_delete_record_Click, which does nothing while this is zero; Clear_form sets it
    ''' back to zero.
    ''' </summary>
    Dim branch_master_id As Integer
    Public company_master_id As Integer
    ''' <summary>
    ''' Filled by load_sys_branch_payment_type_master from a two-statement batch. Tables(0) holds
    ''' the branch's payment types and is the table bound to the grid and walked by Save,
    ''' generate_branch_payment_type_id and Add. The second statement's rows land in a second table,
    ''' which the data adapter names with a "1" suffix.
    ''' </summary>
    Dim sys_branch_payment_type_master As DataSet
    ''' <summary>
    ''' Kept in a field so the Try, Catch and Finally blocks of
    ''' update_sys_branch_payment_type_master all reach the same transaction.
    ''' </summary>
    Dim myTrans As SqlClient.SqlTransaction

    ''' <summary>
    ''' The parameter shadows the branch_master_id field, so the field is left unchanged. Reloading
    ''' replaces the whole DataSet, so any unsaved "new" rows and edits are discarded.
    ''' </summary>
    Public Function load_sys_branch_payment_type_master(ByVal branch_master_id As Integer)
        Try

            Dim str As String
            ' The literal 'old' AS status marks every row read from the database, and Save tests
            ' it before running the image delete procedure. The LEFT JOIN keeps payment types that
            ' have no image, with img returned as NULL. The INNER JOIN drops any branch row whose
            ' payment_type_id has no match in sys_payment_type_master.
            str = "SELECT     sys_payment_type_master.payment_type_en_name, sys_payment_type_master.payment_type_ar_name, sys_branch_payment_type_master.branch_payment_type_en_name,                        sys_branch_payment_type_master.branch_payment_type_ar_name, sys_branch_payment_type_master.acc_id,                        sys_branch_payment_type_master.payment_type_rate, sys_branch_payment_type_master.assign_to, sys_branch_payment_type_master.img_id,                        sys_branch_payment_type_master.branch_payment_type_id, sys_branch_payment_type_master.payment_type_id, sys_branch_payment_type_master_images.img, 'old' AS status,                        sys_branch_payment_type_master.rounding, sys_branch_payment_type_master.decimal, sys_branch_payment_type_master.percentage_taxes,                        sys_branch_payment_type_master.amount_taxes FROM         sys_branch_payment_type_master INNER JOIN                       sys_payment_type_master ON sys_branch_payment_type_master.payment_type_id = sys_payment_type_master.payment_type_id LEFT OUTER JOIN                       sys_branch_payment_type_master_images ON sys_branch_payment_type_master.img_id = sys_branch_payment_type_master_images.img_id       where sys_branch_payment_type_master.branch_master_id = @branch_master_id ;"

            ' Selects the branch rows whose payment_type_id is among the values stored under
            ' sys_parameter_id 16 for the same branch. The one @branch_master_id parameter serves
            ' both statements.
            str += " select * from sys_branch_payment_type_master where payment_type_id  in (select value from sys_parameter_value where sys_parameter_id=16 and branch_master_id=@branch_master_id) ;"
            Dim command As New SqlClient.SqlCommand(str, Connect)
            command.CommandType = CommandType.Text
            command.Parameters.Add("@branch_master_id", branch_master_id)
            Dim da_sys_branch_payment_type_master As New SqlClient.SqlDataAdapter(command)
            ' A fresh DataSet on each call means Fill creates the tables and their columns,
            ' including status, from the query's result shape.
            sys_branch_payment_type_master = New DataSet
            da_sys_branch_payment_type_master.Fill(sys_branch_payment_type_master, "load_sys_branch_payment_type_master")
            ' DataMember picks the first table by the name given to Fill, so the grid shows only
            ' the branch's payment types.
            DataGridView1.DataSource = sys_branch_payment_type_master
            DataGridView1.DataMember = "load_sys_branch_payment_type_master"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Setting DataSource before ValueMember leaves SelectedValue as a DataRowView at first, so
    ''' cmb_company's handler exits on its IsNumeric test. It then loads branches once ValueMember
    ''' makes SelectedValue a numeric company id.
    ''' </summary>
    Public Function load_sys_company_master()
        Try
            Dim command_str As String = "load_sys_company_master"
            Dim comm As New SqlClient.SqlCommand(command_str, Connect)
            comm.CommandType = CommandType.StoredProcedure
            Dim da As New SqlClient.SqlDataAdapter(comm)
            Dim ds As New DataSet
            da.Fill(ds, "load_sys_company_master")
            Me.cmb_company.DataSource = ds.Tables("load_sys_company_master")
            ' The test is an exact match on lowercase "arabic"; any other value shows the English
            ' names.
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
    ''' Uses the same binding order as load_sys_company_master, so cmb_branches' handler loads
    ''' payment types only after ValueMember is set.
    ''' </summary>
    Sub load_sys_branch_master(ByVal company_master_id As Integer)
        Try
            Dim ds_temp As New DataSet
            Dim command_str As String = "load_sys_branch_master"
            Dim comm As New SqlClient.SqlCommand(command_str, Connect)
            comm.CommandType = CommandType.StoredProcedure
            comm.Parameters.Add("@company_master_id", company_master_id)
            Dim da As New SqlClient.SqlDataAdapter(comm)
            da.Fill(ds_temp, "load_sys_branch_master")
            cmb_branches.DataSource = ds_temp.Tables("load_sys_branch_master")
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

    ''' <summary>
    ''' Writes every row of Tables(0) through one command object on the shared connection, with all
    ''' statements run inside myTrans. Either every row is saved or, if any step throws, the whole
    ''' batch is dropped.
    ''' </summary>
    Sub update_sys_branch_payment_type_master()

        Dim command As SqlClient.SqlCommand
        command = Connect.CreateCommand
        command.CommandType = CommandType.StoredProcedure
        ' Once a local transaction is open on Connect, SqlClient rejects commands on that
        ' connection that lack it. That is why the command's Transaction is set before any
        ' statement runs. BeginTransaction sits outside the Try, so a failure here reaches the
        ' caller.
        myTrans = Connect.BeginTransaction
        command.Connection = Connect
        command.Transaction = myTrans
        command.CommandType = CommandType.StoredProcedure
        Try
            Dim img_id As Integer
            Dim str As String
            For Each row As DataRow In sys_branch_payment_type_master.Tables(0).Rows
                ' Stays 0 for "new" rows. The id that generate_branch_payment_type_id placed in
                ' the grid is never sent, and the upsert below then counts rows with id 0 to
                ' choose between insert and update.
                Dim branch_payment_type_id As Integer = 0
                If row.Item("status") = "old" Then

                    branch_payment_type_id = row.Item("branch_payment_type_id")
                    ' image 
                    command.CommandText = "delete_sys_branch_payment_type_master_images"
                    command.Parameters.Clear()
                    command.Parameters.Add("@branch_payment_type_id", row.Item("branch_payment_type_id"))
                    command.Parameters.Add("@payment_type_id", row.Item("payment_type_id"))
                    command.CommandType = CommandType.StoredProcedure
                    command.ExecuteNonQuery()
                End If
                ' A row with no image bytes skips the image batch entirely.
                If Not IsDBNull(row.Item("img")) Then
                    ' The batch counts images with the row's img_id. If one exists, only its
                    ' modifiy_date is touched and the stored bytes stay as they were. If none
                    ' exists, the bytes are inserted and @img_id is set to the highest img_id in
                    ' the table. Example: a new picture with img_id 0 finds no match, is inserted,
                    ' and if the table's highest id is then 42, @img_id comes back as 42.
                    str = "declare @counter int ; set @counter = (select count(img_id) from  sys_branch_payment_type_master_images where img_id=@img_id) ;"
                    str += "if @counter > 0  begin  update sys_branch_payment_type_master_images set modifiy_date=(getdate()) where  img_id=@img_id  end ;"
                    str += "if @counter = 0 begin  insert into  sys_branch_payment_type_master_images (img) values (@img)  ;  select  @img_id = (SELECT max(img_id) from sys_branch_payment_type_master_images) end "
                    command.CommandText = str
                    command.Parameters.Clear()
                    command.CommandType = CommandType.Text
                    command.Parameters.Add("@img", row.Item("img"))
                    ' InputOutput lets the SQL both read the row's img_id and hand back the id of
                    ' a newly inserted image.
                    command.Parameters.Add("@img_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
                    command.Parameters("@img_id").Value = row.Item("img_id")
                    command.ExecuteNonQuery()
                    img_id = command.Parameters("@img_id").Value
                Else
                    ' Zero means no image, and the next batch turns it into NULL.
                    img_id = 0
                End If

                ' Maps the 0 placeholder to NULL, so a payment type without a picture stores no
                ' img_id.
                str = "if @img_id = 0				set		@img_id				= null;"
                ' Counts rows with this branch_payment_type_id. A count of 0 inserts a new row,
                ' and any higher count updates the row in place, setting last_modifiy and
                ' modifiy_date to the server time.
                str += "declare @check int ; set @check = (select count(payment_type_id) from sys_branch_payment_type_master where  branch_payment_type_id=@branch_payment_type_id );"
                str += "if @check = 0   begin   insert into sys_branch_payment_type_master (payment_type_id,branch_master_id,branch_payment_type_en_name,branch_payment_type_ar_name, payment_type_rate,assign_to,img_id,rounding,decimal,last_modifiy,percentage_taxes,amount_taxes,company_master_id) values  ( @payment_type_id,@branch_master_id,@branch_payment_type_en_name,@branch_payment_type_ar_name, @payment_type_rate,@assign_to,@img_id,@rounding,@decimal, getdate(),@percentage_taxes,@amount_taxes,@company_master_id)  end  ;"
                str += "if @check > 0   begin   update sys_branch_payment_type_master set payment_type_id=@payment_type_id,branch_master_id=@branch_master_id, branch_payment_type_en_name=@branch_payment_type_en_name,branch_payment_type_ar_name=@branch_payment_type_ar_name,company_master_id=@company_master_id, payment_type_rate=@payment_type_rate,assign_to=@assign_to,img_id=@img_id,rounding=@rounding,decimal=@decimal,last_modifiy=(select getdate()) ,percentage_taxes=@percentage_taxes,amount_taxes=@amount_taxes  ,modifiy_date=(getdate()) where branch_payment_type_id=@branch_payment_type_id  end  ;"

                command.CommandText = str
                command.Parameters.Clear()
                command.CommandType = CommandType.Text
                command.Parameters.Add("@branch_payment_type_id", branch_payment_type_id)
                command.Parameters.Add("@payment_type_id", row.Item("payment_type_id"))
                ' Branch and company come from the combos at save time, not from the row, so every
                ' row is written to the currently selected branch.
                command.Parameters.Add("@branch_master_id", cmb_branches.SelectedValue)
                command.Parameters.Add("@branch_payment_type_en_name", row.Item("branch_payment_type_en_name"))
                command.Parameters.Add("@branch_payment_type_ar_name", row.Item("branch_payment_type_ar_name"))
                command.Parameters.Add("@payment_type_rate", row.Item("payment_type_rate"))
                command.Parameters.Add("@assign_to", row.Item("assign_to"))
                command.Parameters.Add("@img_id", img_id)
                command.Parameters.Add("@rounding", row.Item("rounding"))
                command.Parameters.Add("@decimal", row.Item("decimal"))
                command.Parameters.Add("@percentage_taxes", row.Item("percentage_taxes"))
                command.Parameters.Add("@amount_taxes", row.Item("amount_taxes"))
                command.Parameters.Add("@company_master_id", cmb_company.SelectedValue)
                command.ExecuteNonQuery()
            Next
            ' The commit is reached only after every row has gone through. The reload that follows
            ' replaces the "new" statuses and placeholder ids with the rows as the database now
            ' holds them.
            myTrans.Commit()
            MsgBox("Updated successfully")
            load_sys_branch_payment_type_master(cmb_branches.SelectedValue)

        Catch ex As Exception
            ' Disposing an uncommitted SqlTransaction rolls it back, so none of this save's
            ' statements persist.
            Try
                myTrans.Dispose()

                MsgBox(ex.Message)
            Catch ex2 As SqlClient.SqlException
                If Not myTrans.Connection Is Nothing Then
                    Console.WriteLine("An exception of type " + ex2.GetType().ToString() + " was encountered while attempting to roll back the transaction.")
                End If
            End Try
            ' Diagnostic text goes to the console only; the user has already seen ex.Message.
            Console.WriteLine("An exception of type " + ex.GetType().ToString() + _
                  "was encountered while inserting the data.")
            Console.WriteLine("Neither record was written to database.")
        Finally
            ' Runs after both the commit path and the error path.
            myTrans.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' DesignMode stops the designer from opening database calls when the form is edited.
    ''' </summary>
    Private Sub frm_sys_branch_master_payment_types_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If DesignMode Then
            Exit Sub
        End If
        ' Only the company list is loaded here. Branches and payment types follow through the
        ' combos' change handlers (setting ValueMember raises SelectedValueChanged on .NET but only
        ' ValueMemberChanged on Mono, hence both).
        load_sys_company_master()
        Exit Sub
    End Sub

    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick

        If IsNothing(DataGridView1.CurrentRow) Then
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Resets only the selected-branch field; the combos and the grid keep their contents.
    ''' </summary>
    Sub Clear_form()
        branch_master_id = 0
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles btn_clear_record.Click
        Clear_form()
    End Sub
    ''' <summary>
    ''' The save is skipped when check_doublicate_name returns True.
    ''' update_sys_branch_payment_type_master handles errors raised inside its loop itself, so the
    ''' frmsplash reload runs after a failed save as well.
    ''' </summary>
    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click

        If check_doublicate_name() = True Then
            Exit Sub
        End If
        update_sys_branch_payment_type_master()
        frmsplash.load_sys_branch_payment_type_master()

    End Sub

    Function check_doublicate_name() As Boolean

    End Function

    ''' <summary>
    ''' Deletes a branch through the delete_sys_branch_master procedure, outside any transaction. A
    ''' SqlException with the listed ErrorCode gets the fixed message, and other SqlExceptions are
    ''' shown in full; any other exception type reaches the caller.
    ''' </summary>
    Public Sub delete_inv_country_master(ByVal branch_master_id As Integer)
        Try
            Dim str As String = "delete_sys_branch_master"
            Dim command As New SqlClient.SqlCommand(str, Connect)
            command.CommandType = CommandType.StoredProcedure
            command.Parameters.Add("@branch_master_id", branch_master_id)
            command.ExecuteNonQuery()
            load_sys_branch_master(cmb_branches.SelectedValue)
            MsgBox("Successfully deleted")
        Catch ex As SqlClient.SqlException
            Select Case ex.ErrorCode
                Case -2146232060
                    MsgBox("This country ''is already used you can not delete it")
                Case Else
                    MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
            End Select

        End Try
    End Sub

    ''' <summary>
    ''' Does nothing until branch_master_id is nonzero, and deletes only after the user answers Yes.
    ''' </summary>
    Private Sub btn_delete_record_Click(sender As Object, e As EventArgs)
        Try
            If branch_master_id = 0 Then
                Exit Sub
            End If
            If MsgBox("are you sure you want to delete this branch from system?", MsgBoxStyle.YesNo, MessageBoxIcon.Question) = MsgBoxResult.Yes Then
                delete_inv_country_master(branch_master_id)
            End If
        Catch ex As SqlClient.SqlException
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Also fires while DataSource is being bound, when SelectedValue is still a DataRowView. The
    ''' IsNumeric test makes those calls return without querying.
    ''' </summary>
    Private Sub cmb_branches_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_branches.SelectedValueChanged, cmb_branches.ValueMemberChanged
        If Not IsNumeric(cmb_branches.SelectedValue) Then
            Exit Sub
        End If
        load_sys_branch_payment_type_master(cmb_branches.SelectedValue)
    End Sub
    ''' <summary>
    ''' Returns one more than the largest branch_payment_type_id in the grid, with null ids counted
    ''' through IsNull as 0. Example: ids 3, 7 and 5 give 8, and an empty table gives 1. The value
    ''' only identifies the row in the grid, because Save sends 0 for "new" rows.
    ''' </summary>
    Function generate_branch_payment_type_id() As Integer
        Dim r As Integer = 0
        For Each row As DataRow In sys_branch_payment_type_master.Tables(0).Rows
            If IsNull(row.Item("branch_payment_type_id"), 0) > r Then
                r = IsNull(row.Item("branch_payment_type_id"), 0)
            End If
        Next
        Return r + 1
    End Function

    ''' <summary>
    ''' Requires a numeric branch. On OK, the dialog's values become a new row in Tables(0) with
    ''' status "new", which reaches the database only when Save is pressed.
    ''' </summary>
    Private Sub btn_sub_add_Click(sender As Object, e As EventArgs) Handles btn_sub_add.Click
        If Not IsNumeric(cmb_branches.SelectedValue) Then
            Exit Sub
        End If
        Dim frm As New frm_branch_payment_type
        frm.company_master_id = cmb_company.SelectedValue
        frm.branch_master_id = cmb_branches.SelectedValue
        frm.load_assign_to()
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim image1 As New IO.MemoryStream
            Dim img_array As Byte()
            If Not IsNothing(frm.PictureBox1.Image) Then
                ' The picture is re-encoded as PNG bytes, which Save stores as the image.
                frm.PictureBox1.Image.Save(image1, System.Drawing.Imaging.ImageFormat.Png)
                img_array = image1.ToArray()

            Else
                img_array = Nothing
            End If

            ' Rows.Add with no values appends an empty row to the bound table, so the grid shows
            ' it at once; its columns are filled below.
            Dim r As DataRow = sys_branch_payment_type_master.Tables(0).Rows.Add()
            r.Item("branch_payment_type_id") = generate_branch_payment_type_id()
            r.Item("branch_payment_type_en_name") = frm.txt_payment_name.Text
            r.Item("branch_payment_type_ar_name") = frm.txt_other_name.Text
            r.Item("payment_type_id") = frm.cmb_payment_type.SelectedValue
            r.Item("payment_type_en_name") = frm.cmb_payment_type.SelectedItem.Item("payment_type_en_name")
            r.Item("payment_type_ar_name") = frm.cmb_payment_type.SelectedItem.Item("payment_type_en_name")
            r.Item("rounding") = IsNull(frm.txt_round.Text, 0)
            r.Item("decimal") = IsNull(frm.txt_decimal.Text, 0)

            r.Item("payment_type_rate") = frm.txt_rate.Text
            r.Item("assign_to") = frm.cmb_assign.SelectedValue
            ' The Tag of a fresh dialog normally carries no id, which gives 0. Save's image batch
            ' then finds no match and inserts the picture as a new image.
            r.Item("img_id") = IsNull(frm.PictureBox1.Tag, 0)
            r.Item("img") = img_array
            r.Item("status") = "new"
            ' AcceptChanges only marks rows as unchanged. Save reads every row whatever its
            ' RowState, so the new row is still written.
            sys_branch_payment_type_master.AcceptChanges()
        End If
    End Sub

    Private Sub cmb_company_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_company.SelectedValueChanged, cmb_company.ValueMemberChanged
        If Not IsNumeric(cmb_company.SelectedValue) Then
            Exit Sub
        End If
        ' The grid is emptied first. Binding the branch list then raises cmb_branches'
        ' change handler, which loads payment types for the first branch of the new company.
        sys_branch_payment_type_master = New DataSet
        DataGridView1.DataSource = sys_branch_payment_type_master
        load_sys_branch_master(cmb_company.SelectedValue)
    End Sub

    ''' <summary>
    ''' Copies the current row into the dialog, and on OK writes the dialog's values back into the
    ''' same row. The row keeps its existing status, so Save updates it if it is "old" and inserts
    ''' it if it is "new".
    ''' </summary>
    Private Sub btn_sub_edit_Click(sender As Object, e As EventArgs) Handles btn_sub_edit.Click
        If Not IsNumeric(cmb_branches.SelectedValue) Then
            Exit Sub
        End If
        If IsNothing(DataGridView1.CurrentRow) Then
            Exit Sub
        End If
        Dim r As DataGridViewRow = DataGridView1.CurrentRow
        Dim frm As New frm_branch_payment_type
        frm.load_assign_to()
        frm.company_master_id = cmb_company.SelectedValue
        frm.branch_master_id = cmb_branches.SelectedValue
        frm.txt_payment_name.Text = r.Cells("branch_payment_type_en_name").Value
        frm.txt_other_name.Text = r.Cells("branch_payment_type_ar_name").Value
        frm.cmb_payment_type.SelectedValue = r.Cells("payment_type_id").Value
        frm.txt_rate.Text = r.Cells("payment_type_rate").Value
        ' A null assign_to is shown as 0 in the dialog's combo.
        frm.cmb_assign.SelectedValue = IsNull(r.Cells("assign_to").Value, 0)

        frm.txt_round.Text = r.Cells("rounding").Value
        frm.txt_decimal.Text = r.Cells("decimal").Value

        ' The picture is read from and written to the bound row: Mono's grid makes no column for a
        ' byte[] field.
        If Not IsDBNull(r.DataBoundItem("img")) Then

            frm.PictureBox1.Image = Load_Pic(r.DataBoundItem("img"))
        Else
            frm.PictureBox1.Image = Nothing
        End If
        ' The Tag carries the row's img_id through the dialog and is written back on OK, so Save
        ' can tell whether an image with that id already exists.
        frm.PictureBox1.Tag = r.Cells("img_id").Value

        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim image1 As New IO.MemoryStream
            Dim img_array As Byte()
            If Not IsNothing(frm.PictureBox1.Image) Then
                frm.PictureBox1.Image.Save(image1, System.Drawing.Imaging.ImageFormat.Png)
                img_array = image1.ToArray()

            Else
                img_array = Nothing
            End If

            r.Cells("branch_payment_type_en_name").Value = frm.txt_payment_name.Text
            r.Cells("branch_payment_type_ar_name").Value = frm.txt_other_name.Text
            r.Cells("payment_type_id").Value = frm.cmb_payment_type.SelectedValue
            r.Cells("payment_type_en_name").Value = frm.cmb_payment_type.SelectedItem.Item("payment_type_en_name")
            r.Cells("payment_type_ar_name").Value = frm.cmb_payment_type.SelectedItem.Item("payment_type_en_name")

            r.Cells("payment_type_rate").Value = frm.txt_rate.Text
            r.Cells("assign_to").Value = frm.cmb_assign.SelectedValue
            r.Cells("img_id").Value = frm.PictureBox1.Tag
            r.DataBoundItem("img") = img_array
            r.Cells("rounding").Value = frm.txt_round.Text
            r.Cells("decimal").Value = frm.txt_decimal.Text
            ' EndEdit pushes the cell values into the bound DataRow, and AcceptChanges then marks
            ' the row unchanged.
            DataGridView1.EndEdit()
            sys_branch_payment_type_master.AcceptChanges()
        End If
    End Sub

    ''' <summary>
    ''' Requires a numeric branch, a current row and a Yes answer before anything is removed. A row
    ''' whose status is neither "new" nor "old" is left as it is.
    ''' </summary>
    Private Sub btn_sub_delete_Click(sender As Object, e As EventArgs) Handles btn_sub_delete.Click
        If Not IsNumeric(cmb_branches.SelectedValue) Then
            Exit Sub
        End If
        If IsNothing(DataGridView1.CurrentRow) Then
            Exit Sub
        End If
        If MsgBox("Are you sure you want to delete selected paymnt type?", MsgBoxStyle.YesNo, MessageBoxIcon.Exclamation) <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        Dim r As DataGridViewRow = DataGridView1.CurrentRow
        ' A "new" row exists only in the grid and is just removed. An "old" row is deleted in the
        ' database immediately through its own command, outside the Save transaction, so Save is
        ' not needed and cannot undo it. The bound row's DataRow is deleted: Mono's grid, told to
        ' remove the row, drops only its own.
        Select Case r.Cells("status").Value
            Case "new"
                r.DataBoundItem.Delete()
                DataGridView1.EndEdit()
                sys_branch_payment_type_master.AcceptChanges()
            Case "old"
                delete_sys_branch_payment_type_master(r.Cells("branch_payment_type_id").Value)
                r.DataBoundItem.Delete()
                DataGridView1.EndEdit()
                sys_branch_payment_type_master.AcceptChanges()
        End Select
    End Sub
    ''' <summary>
    ''' Runs on the shared connection with no transaction, so the delete takes effect at once and is
    ''' separate from any pending Save. SqlExceptions are shown to the user here and not passed on.
    ''' </summary>
    Public Sub delete_sys_branch_payment_type_master(ByVal branch_payment_type_id As Integer)
        Try
            Dim str As String = "delete_sys_branch_payment_type_master"
            Dim command As New SqlClient.SqlCommand(str, Connect)
            command.CommandType = CommandType.StoredProcedure
            command.Parameters.Add("@branch_payment_type_id", branch_payment_type_id)
            command.ExecuteNonQuery()
            MsgBox("successfully deleted")
        Catch ex As SqlClient.SqlException
            Select Case ex.ErrorCode
                Case -2146232060
                    MsgBox("This payment type is already used you can not delete it")
                Case Else
                    MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
            End Select

        End Try
    End Sub
End Class
