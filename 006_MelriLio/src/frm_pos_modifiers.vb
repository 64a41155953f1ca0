' Edits one POS modifier: a header with name, description, alternate name and group, plus a grid
' of detail rows that each tie an item to a caption, quantity, factor, price and limits.
' load_pos_modifier_header fills mydst with "header" and "details" tables and binds the grid to
' "details". The add buttons append rows marked status "new". update_pos_modifier_header writes
' the header, then every detail row, in one transaction on the shared Connect, then reloads. The
' delete buttons write straight to the database on a connection from Get_Connection and then
' change the local table.
Imports System.Data.SqlClient
Public Class frm_pos_modifiers
    ''' <summary>
    ''' Replaced by a new DataSet on every load, so rows added to the old "details" table are lost
    ''' when the form reloads.
    ''' </summary>
    Private _mydst As DataSet
    Public Selected_Group As String
    ''' <summary>
    ''' Begun in update_pos_modifier_header and rolled back by delete_pos_modifier_details on
    ''' failure, so that method only works while a save has this transaction open.
    ''' </summary>
    Private myTrans As SqlTransaction
    Public Property mydst As DataSet
        Get
            Return _mydst
        End Get
        Set(value As DataSet)
            _mydst = value
        End Set
    End Property

    ''' <summary>
    ''' The text box is the only storage for the id. Setting it writes the integer as text, and
    ''' reading it goes back through IsNull with a default of 0. The value 0 is used throughout for
    ''' a modifier that has not been saved yet.
    ''' </summary>
    Public Property pos_modifier_id As Integer
        Set(value As Integer)
            txt_pos_modifier_id.Text = value
        End Set
        Get
            Return IsNull(txt_pos_modifier_id.Text, 0)
        End Get
    End Property

    ''' <summary>
    ''' Runs one stored procedure that must return two result sets. Fill names them
    ''' "load_pos_modifier_header" and "load_pos_modifier_header1", so they are renamed here by
    ''' position. Passing 0 gives a blank modifier with an empty details grid.
    ''' </summary>
    Public Sub load_pos_modifier_header(pos_modifier_id As Integer)

        Try
            mydst = New DataSet
            Dim sqrString As String = "load_pos_modifier_header"
            Dim cmd As New SqlCommand(sqrString, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@pos_modifier_id", pos_modifier_id)
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(mydst, "load_pos_modifier_header")
            If Not IsNothing(mydst.Tables) Then
                ' If the procedure returns fewer than two result sets, this indexing throws and
                ' the error goes to the message box below.
                mydst.Tables(0).TableName = "header"
                mydst.Tables(1).TableName = "details"
                ' Binding through DataSource plus DataMember makes the grid follow the details
                ' table, so rows added to it later appear after a Refresh.
                dg_details.DataSource = mydst
                dg_details.DataMember = "details"
                ' With no header row, the three name boxes are not touched and keep whatever they
                ' showed before.
                If mydst.Tables("header").Rows.Count > 0 Then
                    txt_name.Text = mydst.Tables("header").Rows(0)("pos_modifier_name")
                    txt_descr.Text = mydst.Tables("header").Rows(0)("pos_modifier_descr")
                    txt_alt.Text = mydst.Tables("header").Rows(0)("pos_modifier_alt_name")
                End If
                ' Every column generated from the result set is hidden first, then only the named
                ' ones are shown. Each of these names must exist in the details result set, or the
                ' lookup throws. Item and unit names are read-only and grey; caption, qty, factor,
                ' price and the limits stay editable.
                For Each col As DataGridViewColumn In dg_details.Columns
                    col.Visible = False
                Next
                dg_details.Columns("item_master_en_name").Visible = True
                dg_details.Columns("item_master_en_name").ReadOnly = True
                dg_details.Columns("item_master_en_name").DefaultCellStyle.BackColor = Color.LightGray
                dg_details.Columns("caption_name").Visible = True
                dg_details.Columns("caption_name").ReadOnly = False
                dg_details.Columns("qty").Visible = True
                dg_details.Columns("unit_master_en_name").Visible = True
                dg_details.Columns("unit_master_en_name").ReadOnly = True
                dg_details.Columns("unit_master_en_name").DefaultCellStyle.BackColor = Color.LightGray
                dg_details.Columns("factor").Visible = True
                dg_details.Columns("price").Visible = True
                dg_details.Columns("min_qty").Visible = True
                dg_details.Columns("max_qty").Visible = True

            End If
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Setting the id to 0 before loading 0 leaves the form on a new, unsaved modifier with an
    ''' empty grid.
    ''' </summary>
    Private Sub btn_clear_record_Click(sender As Object, e As EventArgs)
        pos_modifier_id = 0
        load_pos_modifier_header(0)
    End Sub

    Private Sub frm_pos_modifiers_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Returns one more than the largest pos_modifier_item_id in the details table; a null id
    ''' counts as 0. For example, ids 3, 7 and 0 give 8, and an empty table gives 1.
    ''' </summary>
    Public Function generate_new_pos_modifier_item_id() As Integer
        Dim max_id As Integer = 0
        For Each dr As DataRow In mydst.Tables("details").Rows
            If IsNull(dr("pos_modifier_item_id"), 0) > max_id Then
                max_id = dr("pos_modifier_item_id")
            End If
        Next
        Return max_id + 1
    End Function

    Private Sub btn_sub_add_Click(sender As Object, e As EventArgs) Handles btn_sub_add.Click
        Try

            ' The item picker's chosen grid row must carry item_master_id, barcode_master_id,
            ' factor and item_master_en_name cells.
            Dim frm = New fnd_item_master
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If Not IsNothing(frm.selected_record) Then
                    ' Rows.Add with no values appends a row with default values at once; the
                    ' fields are then filled in place. unit_master_id and unit_master_en_name are
                    ' not set on this path.
                    Dim new_row As DataRow = mydst.Tables("details").Rows.Add()
                    ' This is 0 for an unsaved modifier; the save replaces it with the real header
                    ' id.
                    new_row("pos_modifier_id") = IsNull(txt_pos_modifier_id.Text, 0)
                    new_row("pos_modifier_item_id") = 0
                    new_row("item_master_id") = frm.selected_record.Cells("item_master_id").Value
                    new_row("barcode_master_id") = frm.selected_record.Cells("barcode_master_id").Value
                    new_row("factor") = frm.selected_record.Cells("factor").Value
                    new_row("min_qty") = 1
                    new_row("max_qty") = 1

                    new_row("price") = 0
                    new_row("item_master_en_name") = frm.selected_record.Cells("item_master_en_name").Value
                    new_row("caption_name") = frm.selected_record.Cells("item_master_en_name").Value
                    new_row("status") = "new"
                    new_row("qty") = 1
                    ' AcceptChanges marks the row Unchanged. The save writes every row whatever
                    ' its RowState, and the "status" column is what marks a row as new.
                    mydst.AcceptChanges()
                    dg_details.Refresh()
                End If
            End If


        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub

    Public Sub update_pos_modifier_header()

        Dim cmd As SqlCommand = Connect.CreateCommand
        cmd.CommandType = CommandType.StoredProcedure
        ' Connect must already be open, since BeginTransaction is called outside the Try and any
        ' failure here leaves the method directly.
        myTrans = Connect.BeginTransaction()
        cmd.Connection = Connect
        cmd.Transaction = myTrans
        Try
            Dim sqrString As String = "declare @check int ; set @check = (select count(pos_modifier_id) from pos_modifier_header where pos_modifier_id=@pos_modifier_id);"
            sqrString += "if @check = 0    begin   insert into pos_modifier_header (pos_modifier_name,pos_modifier_descr,pos_modifier_alt_name,modifire_group_id)   " & _
                "values ( @pos_modifier_name,@pos_modifier_descr,@pos_modifier_alt_name,@modifire_group_id);"
            sqrString += "set @pos_modifier_id = (SELECT SCOPE_IDENTITY())  end "
            sqrString += "if @check > 0  begin update pos_modifier_header set pos_modifier_name=@pos_modifier_name,pos_modifier_descr=@pos_modifier_descr,pos_modifier_alt_name=@pos_modifier_alt_name  " & _
                ",modifiy_date=(getdate()),modifire_group_id=@modifire_group_id  where pos_modifier_id=@pos_modifier_id;  end "
            cmd.CommandText = sqrString
            cmd.CommandType = CommandType.Text

            ' InputOutput lets the identity set inside the batch come back in this parameter after
            ' ExecuteNonQuery.
            cmd.Parameters.Add("@pos_modifier_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@pos_modifier_id").Value = pos_modifier_id
            cmd.Parameters.Add("@pos_modifier_name", txt_name.Text)
            cmd.Parameters.Add("@pos_modifier_descr", txt_descr.Text)
            cmd.Parameters.Add("@pos_modifier_alt_name", txt_alt.Text)
            cmd.Parameters.Add("@modifire_group_id", cmb_group.SelectedValue)
            cmd.ExecuteNonQuery()
            Dim header_id As Integer = cmd.Parameters("@pos_modifier_id").Value
            ' Every detail row, old or new, goes through the same command and transaction; each
            ' call clears and replaces the command's parameters.
            For Each dr As DataRow In mydst.Tables("details").Rows
                update_pos_modifier_details(cmd, header_id, dr)
            Next
            ' The reload runs on Connect and sets no transaction. ADO.NET rejects such a command
            ' while a local transaction is pending, so the reload has to come after Commit.
            myTrans.Commit()
            ' After the loop, @pos_modifier_id is the last detail call's input parameter, set to
            ' header_id. With no detail rows it is still the output parameter. Both cases give the
            ' saved header id.
            pos_modifier_id = cmd.Parameters("@pos_modifier_id").Value
            load_pos_modifier_header(pos_modifier_id)
        Catch ex As Exception
            Try
                ' Disposing the uncommitted transaction rolls back the header and any detail rows
                ' already written in it.
                myTrans.Dispose()
                MsgBox(ex.Message)
            Catch ex2 As SqlException
                If myTrans.Connection IsNot Nothing Then
                    Console.WriteLine("An exception of type " & ex2.GetType().ToString & " was encountered while attempting to roll back the transaction.")
                End If
            End Try

            Console.WriteLine("An exception of type " & ex.GetType().ToString & "was encountered while inserting the data.")
            Console.WriteLine("Neither record was written to database.")
            ' After any failure the id keeps its value, so the next save takes the same branch
            ' again and does not create a second header.
        Finally
            ' Runs after both commit and failure; once the transaction is committed, disposing it
            ' only releases the object.
            myTrans.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Joins the pos_modifier_item_id of rows whose status is "old" with commas, and returns
    ''' Nothing when there are none. For example, old 5, new 0 and old 9 give "5,9".
    ''' </summary>
    Public Function get_old_pos_modifier_item_id() As String
        Dim string_return As String
        For Each dr As DataRow In mydst.Tables("details").Rows
            If dr("status") = "old" Then
                If IsNothing(string_return) Then
                    string_return = dr("pos_modifier_item_id")
                Else
                    string_return = string_return & "," & dr("pos_modifier_item_id")
                End If
            End If
        Next
        Return string_return
    End Function

    ''' <summary>
    ''' Reuses the save command, so it runs inside the open transaction. It passes the header id and
    ''' the "old" id list to the stored procedure, with an empty-string default for the list through
    ''' IsNull.
    ''' </summary>
    Public Sub delete_pos_modifier_details(cmd As SqlCommand, pos_modifier_id As Integer)
        Try

            cmd.Parameters.Clear()
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "delete_pos_modifier_details"
            cmd.Parameters.Add("@pos_modifier_id", pos_modifier_id)
            cmd.Parameters.Add("@pos_modifier_item_id", IsNull(get_old_pos_modifier_item_id(), ""))
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex)
            myTrans.Rollback()
        End Try
    End Sub
    ''' <summary>
    ''' The header id comes from the argument, not the row, so rows added before the first save
    ''' (stored with 0) are written under the new id. The batch left the command as Text, so the
    ''' type is set back to StoredProcedure on every call. DBNull row values are sent as SQL NULL,
    ''' and price goes through IsNull with an empty-string default.
    ''' </summary>
    Public Sub update_pos_modifier_details(cmd As SqlCommand, pos_modifier_id As Integer, dr As DataRow)
        cmd.Parameters.Clear()
        cmd.CommandText = "update_pos_modifier_details"
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Add("@pos_modifier_item_id", dr("pos_modifier_item_id"))
        cmd.Parameters.Add("@pos_modifier_id", pos_modifier_id)
        cmd.Parameters.Add("@item_master_id", dr("item_master_id"))
        cmd.Parameters.Add("@unit_master_id", dr("unit_master_id"))
        cmd.Parameters.Add("@factor", dr("factor"))
        cmd.Parameters.Add("@min_qty", dr("min_qty"))
        cmd.Parameters.Add("@max_qty", dr("max_qty"))
        cmd.Parameters.Add("@price", IsNull(dr("price"), ""))
        cmd.Parameters.Add("@qty", dr("qty"))
        cmd.Parameters.Add("@barcode_master_id", dr("barcode_master_id"))
        cmd.Parameters.Add("@caption_name", dr("caption_name"))
        cmd.ExecuteNonQuery()
    End Sub

    Private Sub btn_update_record_Click(sender As Object, e As EventArgs)
        update_pos_modifier_header()
    End Sub

    Private Sub btn_sub_delete_Click(sender As Object, e As EventArgs) Handles btn_sub_delete.Click
        If Not IsNothing(dg_details.CurrentRow) Then
            Dim conn = Get_Connection()
            Dim rows_del = dg_details.SelectedRows
            Dim items_id As String
            Dim item_values As New List(Of Object)
            For Each dr As DataGridViewRow In rows_del
                If IsNothing(items_id) Then
                    items_id = "@item_master_id" & item_values.Count
                Else
                    items_id &= ",@item_master_id" & item_values.Count
                End If
                item_values.Add(dr.Cells("item_master_id").Value)
            Next
            ' With nothing selected, the IN list gets '' so the SQL is never the empty "in ()",
            ' which would not parse.
            If IsNothing(items_id) Then
                items_id = "''"
            End If
            Dim str As String = "delete from pos_modifier_details where pos_modifier_id=@pos_modifier_id and item_master_id in (" & items_id & ")"
            Dim cmd As New SqlCommand(str, conn)
            Try
                cmd.Parameters.Clear()
                cmd.CommandType = CommandType.Text
                cmd.Parameters.Add("@pos_modifier_id", pos_modifier_id)
                For i As Integer = 0 To item_values.Count - 1
                    ' A Nothing cell value is sent as DBNull, so each named parameter is still
                    ' supplied.
                    cmd.Parameters.AddWithValue("@item_master_id" & i, If(item_values(i), DBNull.Value))
                Next
                cmd.ExecuteNonQuery()
            Finally
                If Not IsNothing(conn) Then
                    If conn.State = ConnectionState.Open Then
                        ' ClearAllPools empties every connection pool in the process, not just
                        ' this connection's; the connection is only closed when it is open.
                        SqlConnection.ClearAllPools()
                        conn.Close()
                    End If
                    conn.Dispose()
                End If

                cmd.Dispose()
            End Try
            ' Each row's bound DataRow is deleted (Mono's grid, told to remove the row, drops only
            ' its own); the AcceptChanges that follows drops it from the table.
            For Each dr As DataGridViewRow In rows_del
                dr.DataBoundItem.Delete()
            Next
            mydst.AcceptChanges()
            dg_details.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' On OK, the id is taken from the chosen row of the search grid and that modifier is loaded.
    ''' </summary>
    Private Sub btn_find_record_Click(sender As Object, e As EventArgs)
        Dim frm As New pop_find
        frm.Find("select pos_modifier_id,pos_modifier_name,pos_modifier_descr,pos_modifier_alt_name", "pos_modifier_header", "", "", 0, _
                 {"pos_modifier_name:Name", "pos_modifier_descr:Description", "pos_modifier_alt_name:Alternative Name"})
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            pos_modifier_id = frm.DataGridRow.Cells.Item("pos_modifier_id").Value

            load_pos_modifier_header(pos_modifier_id)
        End If
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs)
        ' Shown as a dialog; nothing from it is read back here.
        Dim frm As frm_pick_items_modifiers = New frm_pick_items_modifiers
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Turns the checked specification tree into a string through get_item_array and loads matching
    ''' items with load_pos_modifire_groups. Each result row becomes a "new" detail row. A null
    ''' sales_price gives price 0, and a null barcode_master_id gives 0.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim frm As New frm_select_specification
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim specifications_id As String = mdl_item_master.get_item_array(frm.TreeView1)
            Dim items As New DataSet
            Dim cmd As New SqlCommand("load_pos_modifire_groups", Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@specifications_id", specifications_id)
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(items, "load_pos_modifire_groups")
            For Each dr1 As DataRow In items.Tables(0).Rows
                Dim new_row As DataRow = mydst.Tables("details").Rows.Add()
                new_row("pos_modifier_id") = IsNull(txt_pos_modifier_id.Text, 0)
                new_row("pos_modifier_item_id") = 0
                new_row("item_master_id") = dr1("item_master_id")
                new_row("unit_master_id") = dr1("unit_master_id")
                new_row("factor") = 1

                new_row("min_qty") = 1
                new_row("max_qty") = 1
                new_row("price") = IsNull(dr1("sales_price"), 0)
                new_row("item_master_en_name") = dr1("item_master_en_name")
                new_row("unit_master_en_name") = dr1("unit_master_en_name")
                ' This caption is overwritten below by the item name and barcode, for example
                ' "Cheese" and "123" give "Cheese 123".
                new_row("caption_name") = dr1("unit_master_en_name")
                new_row("status") = "new"
                new_row("qty") = 1
                new_row("barcode_master_id") = IsNull(dr1("barcode_master_id"), 0)
                new_row("caption_name") = dr1("item_master_en_name") & " " & dr1("barcode")
                ' AcceptChanges runs once per added row, so each row is Unchanged before the next
                ' one is added.
                mydst.AcceptChanges()
            Next
            dg_details.Refresh()
        End If


    End Sub
    ''' <summary>
    ''' Binds every row of pos_modifier_groups to the combo, showing the group name and using the
    ''' group id as the value. It must run before SelectedValue is set, since a value only selects
    ''' an item already in the bound list.
    ''' </summary>
    Public Sub Load_Modifires_Grops()
        Try
            Dim strSQl As String = "select * from pos_modifier_groups;"
            Dim dst As New DataSet
            Dim cmd As New SqlCommand(strSQl, Connect)
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dst, "pos_modifier_groups")
            cmb_group.DataSource = dst.Tables(0)
            cmb_group.DisplayMember = "modifire_group_name"
            cmb_group.ValueMember = "modifire_group_id"
            cmd.Dispose()
            da.Dispose()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try

    End Sub

    ''' <summary>
    ''' Reads another modifier's detail rows. The inner join drops details whose item is not in
    ''' inv_item_master, and the left join gives a null unit name when the unit is missing. On
    ''' failure it shows the error and returns Nothing, which the caller checks; the connection is
    ''' closed on both paths.
    ''' </summary>
    Public Function get_list(pos_modifier_id As Integer) As DataSet
        Dim conn As SqlConnection = Nothing
        Try
            conn = Get_Connection()
            Dim strSQl As String = "SELECT        dbo.pos_modifier_details.pos_modifier_item_id, dbo.pos_modifier_details.pos_modifier_id, dbo.pos_modifier_details.item_master_id, " & _
                                   "dbo.pos_modifier_details.qty, dbo.pos_modifier_details.unit_master_id,                           " & _
                                   "dbo.pos_modifier_details.factor, dbo.pos_modifier_details.min_qty, dbo.pos_modifier_details.max_qty, dbo.pos_modifier_details.price, dbo.pos_modifier_details.modifiy_date,                           " & _
                                   "dbo.pos_modifier_details.caption_name, dbo.inv_unit_master.unit_master_en_name, dbo.inv_item_master.item_master_en_name FROM            dbo.pos_modifier_details INNER JOIN                          " & _
                                   "dbo.inv_item_master ON dbo.pos_modifier_details.item_master_id = dbo.inv_item_master.item_master_id LEFT OUTER JOIN                          " & _
                                   "dbo.inv_unit_master ON dbo.pos_modifier_details.unit_master_id = dbo.inv_unit_master.unit_master_id WHERE        (dbo.pos_modifier_details.pos_modifier_id  = " & pos_modifier_id & ")"
            Dim dst As New DataSet
            Dim cmd As New SqlCommand(strSQl, conn)
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dst, "pos_modifier_details")
            SqlConnection.ClearAllPools()
            conn.Close()
            conn.Dispose()

            cmd.Dispose()
            Return dst
        Catch ex As Exception
            If Not IsNothing(conn) Then
                conn.Close()
                conn.Dispose()
            End If
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)

        End Try
    End Function

    ''' <summary>
    ''' Copies the chosen modifier's detail rows into this one as "new" rows. Item, unit, factor,
    ''' limits, caption and unit name are kept; price is reset to 0 and qty to 1. barcode_master_id
    ''' is not selected by get_list, so it stays unset.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim frm As New pop_find
        frm.Find("select pos_modifier_id,pos_modifier_name,pos_modifier_descr,pos_modifier_alt_name", "pos_modifier_header", "", "", 0, _
                 {"pos_modifier_name:Name", "pos_modifier_descr:Description", "pos_modifier_alt_name:Alternative Name"})
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim items = get_list(frm.DataGridRow.Cells.Item("pos_modifier_id").Value)
            If IsNothing(items) Then
                Exit Sub
            End If
            For Each dr1 As DataRow In items.Tables(0).Rows
                Dim new_row As DataRow = mydst.Tables("details").Rows.Add()
                new_row("pos_modifier_id") = IsNull(txt_pos_modifier_id.Text, 0)
                new_row("pos_modifier_item_id") = 0
                new_row("item_master_id") = dr1("item_master_id")
                new_row("unit_master_id") = dr1("unit_master_id")
                new_row("factor") = dr1("factor")

                new_row("min_qty") = dr1("min_qty")
                new_row("max_qty") = dr1("max_qty")
                new_row("price") = 0
                new_row("item_master_en_name") = dr1("item_master_en_name")
                new_row("caption_name") = dr1("caption_name")
                new_row("unit_master_en_name") = dr1("unit_master_en_name")
                new_row("status") = "new"
                new_row("qty") = 1
                mydst.AcceptChanges()
                dg_details.Refresh()
            Next
        End If

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

        ' Same reset as the clear-record handler: id 0 and an empty form.
        pos_modifier_id = 0
        load_pos_modifier_header(0)

    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' Same save path as btn_update_record_Click.
        update_pos_modifier_header()
    End Sub

    ''' <summary>
    ''' Same search-and-load as btn_find_record_Click.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        Dim frm As New pop_find
        frm.Find("select pos_modifier_id,pos_modifier_name,pos_modifier_descr,pos_modifier_alt_name", "pos_modifier_header", "", "", 0, _
                 {"pos_modifier_name:Name", "pos_modifier_descr:Description", "pos_modifier_alt_name:Alternative Name"})
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            pos_modifier_id = frm.DataGridRow.Cells.Item("pos_modifier_id").Value

            load_pos_modifier_header(pos_modifier_id)
        End If
    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        Dim frm As frm_pick_items_modifiers = New frm_pick_items_modifiers
        frm.ShowDialog()
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        code.Keyboard_Show()
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        Display_Desktop()
    End Sub

    Private Sub btn_close_Click(sender As Object, e As EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Groups are bound first so Selected_Group can select one. The header load never sets the
    ''' combo, so the shown group is always Selected_Group. The id a caller set through
    ''' pos_modifier_id before showing decides which modifier loads.
    ''' </summary>
    Private Sub frm_pos_modifiers_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Load_Modifires_Grops()
        cmb_group.SelectedValue = Selected_Group
        load_pos_modifier_header(pos_modifier_id)
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ' An id of 0 means nothing has been saved, so there is nothing to delete.
        If pos_modifier_id = 0 Then
            Exit Sub
        End If
        If MsgBox("Are you sure want to delete selected modifiers ?", MsgBoxStyle.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' The three deletes run in one batch on Connect, without a transaction.
            Dim sqlstr As String = "delete from pos_modifier_details where pos_modifier_id=@pos_modifier_id;delete from pos_modifier_header where pos_modifier_id=@pos_modifier_id;delete from pos_modifiers_item where pos_modifier_id=@pos_modifier_id;"
            Dim cmd As New SqlCommand(sqlstr, Connect)
            cmd.Parameters.Add("@pos_modifier_id", pos_modifier_id)
            cmd.ExecuteNonQuery()
            ' After the delete, the form drops back to a blank, unsaved modifier.
            pos_modifier_id = 0
            load_pos_modifier_header(0)
        End If
    End Sub

    ''' <summary>
    ''' Deletes every detail row of the current id in the database on its own connection, then
    ''' clears the local details table and rebinds the grid.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If MsgBox("are you sure want to remove all items?", MsgBoxStyle.YesNo, MessageBoxIcon.Hand) = Windows.Forms.DialogResult.Yes Then
            Dim conn = Get_Connection()
            Dim row = dg_details.CurrentRow
            Dim str As String = "delete from pos_modifier_details where pos_modifier_id=@pos_modifier_id "
            Dim cmd As New SqlCommand(str, conn)
            Try
                cmd.Parameters.Clear()
                cmd.CommandType = CommandType.Text
                cmd.Parameters.Add("@pos_modifier_id", pos_modifier_id)
                cmd.ExecuteNonQuery()
            Finally
                If Not IsNothing(conn) Then
                    If conn.State = ConnectionState.Open Then
                        SqlConnection.ClearAllPools()
                        conn.Close()
                    End If
                    conn.Dispose()
                End If
                cmd.Dispose()
            End Try
            ' Rows.Clear removes the rows outright rather than marking them deleted, so a later
            ' save has no rows to write.
            mydst.Tables("details").Rows.Clear()
            dg_details.DataSource = mydst
            dg_details.DataMember = "details"
            mydst.AcceptChanges()
        End If
    End Sub

    ''' <summary>
    ''' Strips each " " + item name from the caption and then appends it once, so repeated clicks
    ''' never double it. For example, "Extra" with item "Cheese" becomes "Extra Cheese", and a
    ''' second click gives "Extra Cheese" again. Replace removes every occurrence, including one in
    ''' the middle of the caption.
    ''' </summary>
    Private Sub btn_add_name_Click(sender As Object, e As EventArgs) Handles btn_add_name.Click
        Try
            For Each row As DataGridViewRow In dg_details.Rows
                ' A DBNull caption turns into an empty string through ToString, so the result is "
                ' " followed by the item name.
                Dim replace_str As String = row.Cells("caption_name").Value.ToString.Replace(" " & row.Cells("item_master_en_name").Value.ToString, "")
                row.Cells("caption_name").Value = replace_str & " " & row.Cells("item_master_en_name").Value
            Next
            dg_details.DataSource = mydst
            dg_details.DataMember = "details"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Removes each " " + item name from the caption. For example, "Extra Cheese" becomes "Extra".
    ''' A caption equal to the bare item name, as the single-item add sets it, has no leading space
    ''' and is left unchanged.
    ''' </summary>
    Private Sub btn_remove_name_Click(sender As Object, e As EventArgs) Handles btn_remove_name.Click
        For Each row As DataGridViewRow In dg_details.Rows
            Dim replace_str As String = row.Cells("caption_name").Value.ToString.Replace(" " & row.Cells("item_master_en_name").Value, "")
            row.Cells("caption_name").Value = replace_str
        Next
        dg_details.DataSource = mydst
        dg_details.DataMember = "details"
    End Sub
End Class
