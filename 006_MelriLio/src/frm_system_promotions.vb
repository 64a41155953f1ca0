' Edits point-of-sale promotions, each kept as a header row plus the items it covers and the order
' modes it applies to. Load_Promotion reads all of these in one batch into dst_promotion, which
' the item and mode grids bind to. Item picking, removal and the select-all box change that
' dataset in memory. Saving upserts the header inside sql_tran, replaces the child rows from the
' current dataset and grid, and then reloads by the resulting doc_ref. Load_Promotion must run
' before any of these, because dst_promotion is first created there, so the Load event calls it
' once with an empty reference.
Imports System.Data.SqlClient

Public Class frm_system_promotions
    Dim dst_offer_items As DataSet
    ''' <summary>
    ''' Holds the four result sets of Load_Promotion in query order: 0 is the header, 1 the
    ''' promotion items, 2 the saved order modes, and 3 every order mode with a Select flag. The
    ''' grids bind to 1 and 3, and the save handler reads table 1.
    ''' </summary>
    Dim dst_promotion As DataSet
    ''' <summary>
    ''' A fresh transaction is begun on each save click and stored here so the inner Catch and the
    ''' Finally can dispose it.
    ''' </summary>
    Dim sql_tran As SqlTransaction
    Public Sub load_sys_branch_master(ByVal company_master_id As Integer)
        'This procedure is to load the branches for certain company
        'In this procedure we take the company id, and use the stored procedure load_sys_branch_master
        'to load and show all the available branches assigned to this company in the combo box cmb_branches.
        'then we provide the branch id, using property value member, and the branch name as the brnach which will be
        'displayed in the combobox by using property display member.
        'then according to the selected language, we use the branch names in Arabic or English
        Try
            Dim ds_branch As New DataSet

            Dim cmd_text As String
            cmd_text = "load_sys_branch_master"

            Dim cmd_branch As SqlClient.SqlCommand
            cmd_branch = New SqlClient.SqlCommand(cmd_text, Connect)

            cmd_branch.CommandType = CommandType.StoredProcedure
            cmd_branch.Parameters.Add("@company_master_id", company_master_id)

            Dim adp_branch As New SqlClient.SqlDataAdapter(cmd_branch)
            adp_branch.Fill(ds_branch, "load_sys_branch_master")
            cmb_branches.DataSource = ds_branch.Tables("load_sys_branch_master")
            If Selected_Language = "arabic" Then
                cmb_branches.DisplayMember = "branch_master_ar_name"
            Else
                cmb_branches.DisplayMember = "branch_master_en_name"
            End If

            ' ValueMember is set last, so from here on SelectedValue returns branch_master_id
            ' rather than the bound row.
            cmb_branches.ValueMember = "branch_master_id"

        Catch ex As Exception

            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Sub
    ''' <summary>
    ''' Also handles ValueMemberChanged. When load_sys_company_master sets DataSource first,
    ''' SelectedValue is still a row object, which IsNumeric rejects. Branches load only once
    ''' ValueMember makes it the numeric company id.
    ''' </summary>
    Private Sub cmb_company_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_company.SelectedValueChanged, cmb_company.ValueMemberChanged
        'the selected company changed, so load the branches according to the selected company
        If IsNumeric(cmb_company.SelectedValue) Then
            load_sys_branch_master(cmb_company.SelectedValue)
        End If
    End Sub

    Public Function load_sys_company_master()
        'First  this procedure loads the available companies in the system using the stored procedure "load_sys_company_master"
        'to load and show all the available companies in the combo box cmb_company. we provide the company id by using
        'property value member, and the company as the company name which will be 'displayed in the combobox by using
        'property display member.
        'then according to the selected language, we use the company names in Arabic or English

        Try
            Dim cmd_text As String
            cmd_text = "load_sys_company_master"

            Dim cmd_company As SqlClient.SqlCommand
            cmd_company = New SqlClient.SqlCommand(cmd_text, Connect)

            cmd_company.CommandType = CommandType.StoredProcedure

            Dim adp_company As New SqlClient.SqlDataAdapter(cmd_company)

            Dim ds_company As New DataSet
            adp_company.Fill(ds_company, "load_sys_company_master")


            cmb_company.DataSource = ds_company.Tables("load_sys_company_master")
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
    ''' The DesignMode guard keeps database calls out of the designer. Loading the companies also
    ''' fills branches through the handler above, and the empty doc_ref gives a blank promotion with
    ''' every order mode ticked.
    ''' </summary>
    Private Sub frm_system_promotions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not Me.DesignMode Then
            load_sys_company_master()
            Load_Promotion("")
        End If

    End Sub
    ''' <summary>
    ''' Appends every item matching the specification list to table 1 of dst_promotion without
    ''' checking what is already there. A repeated pick therefore adds the item again, and saving
    ''' inserts each copy. It reads the items on conn.Get_Connection instead of Connect.
    ''' </summary>
    Public Function load_inv_item_master_for_modifiers(ByVal sp As String)


        Try
        Dim ds_items As New DataSet

        'first build the command text, add the specifications parameter, and use 
        'the stored procedure load_inv_item_master_for_modifiers
        Dim cmd_text As String
        cmd_text = "load_inv_item_master_for_modifiers"

        Dim cmd_item_master As SqlClient.SqlCommand
        cmd_item_master = New SqlClient.SqlCommand(cmd_text, conn.Get_Connection)

        cmd_item_master.CommandType = CommandType.StoredProcedure

        cmd_item_master.Parameters.Add("@specifications_id", sp)
        Dim adp_item_master As New SqlClient.SqlDataAdapter(cmd_item_master)
        adp_item_master.Fill(ds_items, "load_inv_item_master_for_modifiers")

        For Each r As DataRow In ds_items.Tables(0).Rows
        ' Rows.Add is positional, so this order must match table 1's column order (item_master_id,
        ' then item_master_en_name) from the second select in Load_Promotion.
        dst_promotion.Tables(1).Rows.Add(r("item_master_id"), r("item_master_en_name"))

        Next
            ' Rebinding the grid makes it show the appended rows and re-applies the column
            ' settings: the name is read-only and the id is hidden.
            dg_items.DataSource = dst_promotion
            dg_items.DataMember = dst_promotion.Tables(1).TableName
            dg_items.Columns.Item("item_master_en_name").ReadOnly = True
            dg_items.Columns.Item("item_master_id").Visible = False

        Catch ex As Exception

            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim x As New frm_select_specification
        ' Items load only when the specification dialog returns OK; its TreeView is turned into
        ' the string passed as @specifications_id.
        If x.ShowDialog() = DialogResult.OK Then
            Dim sp As String = get_item_array(x.TreeView1)
            load_inv_item_master_for_modifiers(sp)
        End If
    End Sub

    Private Sub cmb_offers_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_promotion.SelectedValueChanged
        If IsNumeric(cmb_promotion.SelectedValue) Then

        End If
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        ' Each control in pnl_day is cast to CheckBox, so a control of any other type on that
        ' panel would raise an invalid cast here.
        For Each a As CheckBox In pnl_day.Controls
            a.Checked = CheckBox2.Checked
        Next
    End Sub
    ''' <summary>
    ''' An empty or unknown doc_ref returns no header row. In that case only the two times, the
    ''' doc_ref box and the grids are reset, with empty items and every mode selected. The dates,
    ''' type, percent and day boxes keep whatever they showed before.
    ''' </summary>
    Public Sub Load_Promotion(doc_ref As String)
        Try
            dt_fromtime.Text = "00:00"
            dt_totime.Text = "00:00"
            txt_doc_ref.Text = ""

            ' The four statements run as one batch. Fill names the tables Table, Table1, Table2
            ' and Table3, which is why the code reaches them by index.
            Dim cmd As String = "select * from pos_promotion_header where doc_ref=@doc_ref;"
            cmd &= "select item_master_id,(select item_master_en_name from inv_item_master where inv_item_master.item_master_id=pos_promotion_items.item_master_id) as item_master_en_name  from pos_promotion_items where doc_ref=@doc_ref;"
            cmd &= "select * from pos_promotions_order_mode where doc_ref=@doc_ref;"
            ' convert(bit,1) gives the Select column a boolean type and ticks every mode, which is
            ' the starting state for a new promotion.
            cmd &= "select job_order_mode_id,job_order_mode_en_name,convert(bit,1) as [Select] from job_order_mode_master;"
            Dim sqlcom As New SqlCommand(cmd, Connect)
            sqlcom.CommandType = CommandType.Text
            sqlcom.Parameters.Add("@doc_ref", doc_ref)
            dst_promotion = New DataSet
            Dim da As New SqlDataAdapter(sqlcom)
            da.Fill(dst_promotion)
            dg_items.DataSource = dst_promotion
            dg_items.DataMember = dst_promotion.Tables(1).TableName
            dg_modes.DataSource = dst_promotion
            dg_modes.DataMember = dst_promotion.Tables(3).TableName
            dg_modes.Columns.Item("job_order_mode_id").Visible = False
            If dst_promotion.Tables(0).Rows.Count > 0 Then
                Dim header As DataRow = dst_promotion.Tables(0).Rows(0)
                txt_doc_ref.Text = doc_ref
                dt_fromdate.Value = header("from_date")
                dt_todate.Value = header("to_date")
                dt_fromtime.Text = SetTime(header("from_time"))
                dt_totime.Text = SetTime(header("to_time"))
                ' promotion_type is stored as the combo's SelectedIndex, because save writes
                ' SelectedIndex. The item order in cmb_promotion therefore decides the meaning of
                ' each stored number.
                cmb_promotion.SelectedIndex = header("promotion_type")
                txt_perc.Text = IsNull(header("disc_perc"), 0)
                chk_Saturday.Checked = IsNull(header("Saturday"), 0)
                chk_sunday.Checked = IsNull(header("Sunday"), 0)
                chk_monday.Checked = IsNull(header("Monday"), 0)
                chk_Tuesday.Checked = IsNull(header("Tuesday"), 0)
                chk_Wednesday.Checked = IsNull(header("Wednesday"), 0)
                chk_Thursday.Checked = IsNull(header("Thursday"), 0)
                chk_Friday.Checked = IsNull(header("Friday"), 0)
                ' A mode is ticked only if table 2 holds a row with the same id. For example, if
                ' modes 1 and 3 were saved out of 1, 2 and 3, Select becomes True, False, True.
                For Each r As DataRow In dst_promotion.Tables(3).Rows
                    r("Select") = dst_promotion.Tables(2).Select($"job_order_mode_id={r("job_order_mode_id")}").Length > 0
                Next
                ' Marks the loaded values and the recomputed Select flags as unchanged, so later
                ' edits are the only pending changes.
                dst_promotion.AcceptChanges()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    Private Sub btn_clear_record_Click(sender As Object, e As EventArgs) Handles btn_clear_record.Click
        Load_Promotion("")
    End Sub

    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click
        Try
            Dim con As SqlConnection = Connect
            Dim sqlcom As SqlCommand = con.CreateCommand()
            sqlcom.CommandType = CommandType.Text
            ' All statements below run on this transaction over the shared Connect connection, so
            ' nothing is kept unless the Commit is reached.
            sql_tran = con.BeginTransaction()
            sqlcom.Connection = con
            sqlcom.Transaction = sql_tran
            Try
                ' A blank or non-numeric doc_ref box becomes 0, which the batch below treats as a
                ' new promotion.
                Dim header_doc_ref As Integer = 0
                If IsNumeric(txt_doc_ref.Text) Then
                    header_doc_ref = txt_doc_ref.Text
                End If
                ' The batch counts headers with this doc_ref. At 0 it inserts and sets @doc_ref to
                ' scope_identity(), for example 57. Otherwise it updates the existing row, and
                ' @doc_ref keeps its value, for example 12.
                Dim cmdtext As String = "declare @counter int ;set @counter = (select count(*) from pos_promotion_header where doc_ref=@doc_ref) ;"
                cmdtext &= "if @counter = 0 begin "
                cmdtext &= "insert into pos_promotion_header (from_date, to_date, promotion_type, disc_perc, Saturday, Sunday, Monday, Tuesday, Wednesday, Thursday, Friday,from_time,to_time) values ( @from_date, @to_date, @promotion_type, @disc_perc, @Saturday, @Sunday, @Monday, @Tuesday, @Wednesday, @Thursday, @Friday,@from_time,@to_time) ;"
                cmdtext &= "  set @doc_ref = scope_identity() ;"
                cmdtext &= "end "
                cmdtext &= " if @counter <> 0 begin "
                cmdtext &= "update pos_promotion_header set from_date=@from_date, to_date=@to_date, promotion_type=@promotion_type, disc_perc=@disc_perc, Saturday=@Saturday, Sunday=@Sunday, Monday=@Monday, Tuesday=@Tuesday, Wednesday=@Wednesday, Thursday=@Thursday, Friday=@Friday ,from_time=@from_time,to_time =@to_time  where doc_ref=@doc_ref;"
                cmdtext &= " end  "
                sqlcom.CommandText = cmdtext
                sqlcom.CommandType = CommandType.Text
                ' InputOutput lets the id chosen by the server be read back after ExecuteNonQuery
                ' and used as the key for every child insert.
                sqlcom.Parameters.Add("@doc_ref", SqlDbType.Int).Direction = ParameterDirection.InputOutput
                sqlcom.Parameters("@doc_ref").Value = header_doc_ref
                ' Dates are sent as strings formatted with date_frmt, not as DateTime values.
                sqlcom.Parameters.Add("@from_date", Format(dt_fromdate.Value, date_frmt))
                sqlcom.Parameters.Add("@to_date", Format(dt_todate.Value, date_frmt))
                sqlcom.Parameters.Add("@promotion_type", cmb_promotion.SelectedIndex)
                sqlcom.Parameters.Add("@disc_perc", txt_perc.Text)
                sqlcom.Parameters.Add("@Saturday", chk_Saturday.Checked)
                sqlcom.Parameters.Add("@Sunday", chk_sunday.Checked)
                sqlcom.Parameters.Add("@Monday", chk_monday.Checked)
                sqlcom.Parameters.Add("@Tuesday", chk_Tuesday.Checked)
                sqlcom.Parameters.Add("@Wednesday", chk_Wednesday.Checked)
                sqlcom.Parameters.Add("@Thursday", chk_Thursday.Checked)
                sqlcom.Parameters.Add("@Friday", chk_Friday.Checked)
                sqlcom.Parameters.Add("@from_time", GetTime(dt_fromtime.Text))
                sqlcom.Parameters.Add("@to_time", GetTime(dt_totime.Text))
                sqlcom.ExecuteNonQuery()
                header_doc_ref = sqlcom.Parameters("@doc_ref").Value
                ' Child rows are replaced wholesale: all items and modes for the doc_ref are
                ' deleted and then reinserted from the form. Items removed and modes unticked
                ' since loading therefore disappear from the database.
                cmdtext = "  delete from pos_promotion_items where doc_ref=@doc_ref;delete from pos_promotions_order_mode where doc_ref=@doc_ref"
                sqlcom.Parameters.Clear()
                sqlcom.Parameters.Add("@doc_ref", header_doc_ref)
                sqlcom.CommandType = CommandType.Text
                sqlcom.CommandText = cmdtext
                sqlcom.ExecuteNonQuery()
                ' Items come from table 1 itself. Rows removed with Button2 are already gone from
                ' it, because AcceptChanges dropped them after their Delete.
                For Each r As DataRow In dst_promotion.Tables(1).Rows
                    sqlcom.Parameters.Clear()
                    sqlcom.CommandType = CommandType.Text
                    sqlcom.CommandText = "insert into pos_promotion_items (doc_ref, item_master_id) values (@doc_ref, @item_master_id) ;"
                    sqlcom.Parameters.Add("@doc_ref", header_doc_ref)
                    sqlcom.Parameters.Add("@item_master_id", r("item_master_id"))
                    sqlcom.ExecuteNonQuery()
                Next
                ' Modes are read from the grid cells rather than from table 3, and only rows whose
                ' Select cell is True are inserted.
                For Each r As DataGridViewRow In dg_modes.Rows
                    If r.Cells("Select").Value = True Then
                        sqlcom.Parameters.Clear()
                        sqlcom.CommandType = CommandType.Text
                        sqlcom.CommandText = "insert into pos_promotions_order_mode (doc_ref, job_order_mode_id) values (@doc_ref, @job_order_mode_id) ;"
                        sqlcom.Parameters.Add("@doc_ref", header_doc_ref)
                        sqlcom.Parameters.Add("@job_order_mode_id", r.Cells("job_order_mode_id").Value)
                        sqlcom.ExecuteNonQuery()
                    End If
                Next

                ' Commit happens only after the header and every child insert succeed. Afterwards
                ' the connection pools are cleared and the connection is closed and disposed.
                sql_tran.Commit()

                If Not IsNothing(con) Then
                    If con.State = ConnectionState.Open Then
                        SqlClient.SqlConnection.ClearAllPools()
                        con.Close()

                    End If
                    con.Dispose()
                End If

                sqlcom.Dispose()
                ' Reloading by the saved doc_ref shows the stored state, including the number
                ' assigned to a new promotion.
                Load_Promotion(header_doc_ref)
                MsgBox("Promotion updated successfully", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Catch ex As Exception
                Try
                    ' Disposing an uncommitted SqlTransaction rolls it back, so a failed save
                    ' keeps none of the header or child changes.
                    sql_tran.Dispose()
                    MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                Catch sqlex As SqlException
                    If (sql_tran.Connection IsNot Nothing) Then
                        Console.WriteLine("An exception of type " + sqlex.GetType().ToString() +
                            " was encountered while attempting to roll back the transaction.")
                    End If
                End Try

                Console.WriteLine("An exception of type " + ex.GetType().ToString() +
                    "was encountered while inserting the data.")
                Console.WriteLine("Neither record was written to database.")
            Finally
                ' Runs after both success and failure, so the transaction is disposed even when
                ' the commit path already went through.
                sql_tran.Dispose()

            End Try
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try

    End Sub

    Private Sub btn_find_record_Click(sender As Object, e As EventArgs) Handles btn_find_record.Click

        Dim x As New pop_find
        ' The find popup lists doc_ref and both dates from pos_promotion_header; the chosen row's
        ' doc_ref is then loaded.
        x.Find("select doc_ref,from_date,to_date ", "pos_promotion_header", "", "", 0, {"from_date:From Date", "to_date:To Date", "doc_ref:doc_ref"})
        If x.ShowDialog() = DialogResult.OK Then
            Load_Promotion(x.DataGridRow.Cells("doc_ref").Value)
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' The bound row's DataRow is deleted: Mono's grid, told to remove the row, drops only its own.
        For Each r As DataGridViewRow In dg_items.SelectedRows
            ' Delete only marks a bound DataRow for removal, so the row stays in the table with a
            ' Deleted state.
            r.DataBoundItem.Delete()
        Next
        dg_items.EndEdit()
        ' AcceptChanges removes the rows marked deleted from table 1. Without this, the save loop
        ' would meet deleted rows, whose fields cannot be read.
        dst_promotion.AcceptChanges()

    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets Select on every order mode row of table 3. On Error Resume Next makes any error in the
    ''' loop pass silently.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged


        On Error Resume Next
        For Each r As DataRow In dst_promotion.Tables(3).Rows
            r("Select") = CheckBox1.Checked
        Next

    End Sub
End Class
