' Maintains one inventory item at a time: load_item_master fills the form from a nine-table
' stored-procedure result, and update_item_master writes the form back inside one SQL transaction.
' Lookup lists (price lists, units, kitchen printers) are read once into dst_data by load_data.
' load_item_master uses them to build dt_price_list, a grid table with one row per size and one
' price column per active price list, and to tick the item's printers. The current item id lives
' only in txt_item_id through the item_id property, which the navigation, find, clear and delete
' buttons set before calling load_item_master. Saving passes one SqlCommand bound to myTrans
' through helper methods; each clears its parameters, runs its statements and rolls back myTrans
' on error, and after the commit the item is reloaded so the grids show what was stored.
Imports System.IO
Public Class frm_items_master
    ''' <summary>
    ''' Tables of the item last read by load_item_master, renamed item, itemspecific, itemcodes,
    ''' barcode, barcodespecific, finishgoods, photo, price_list and printers; the save reads it and
    ''' the editor dialogs opened from this form replace it.
    ''' </summary>
    Dim mydst As DataSet

    ''' <summary>
    ''' Lookup tables from load_data: dt holds the active price lists, units the active units, and
    ''' printers every kitchen printer with a Select flag that load_item_master sets per item and
    ''' the save reads.
    ''' </summary>
    Public Property dst_data As DataSet
    ''' <summary>
    ''' Pivoted price table built by load_item_master and bound to dg_price_list: columns barcode,
    ''' barcode_master_id and avg_cost, then one String column per price list whose Caption is "PR"
    ''' and whose Namespace holds that price list's id.
    ''' </summary>
    Public Property dt_price_list As DataTable
    ''' <summary>
    ''' Transaction of the save in progress; update_item_master opens it and the helper methods it
    ''' calls roll it back when their statement fails.
    ''' </summary>
    Dim myTrans As SqlClient.SqlTransaction

    ''' <summary>
    ''' The item id is kept only as the text of txt_item_id: the getter converts that text to
    ''' Integer, so non-numeric text makes every read of item_id throw, and the setter writes the
    ''' number back as text.
    ''' </summary>
    Public Property item_id() As Integer


        Get
            Return txt_item_id.Text
        End Get
        Set(ByVal value As Integer)
            txt_item_id.Text = value

        End Set
    End Property


    ''' <summary>
    ''' Resets the header fields for a new item: id 0, empty names, active, and no combo. Grids,
    ''' days, VAT mode and the other lists keep their state until load_item_master runs.
    ''' </summary>
    Sub Clear_form()
        item_id = 0
        txt_item_name.Text = ""
        txt_other_name.Text = ""

        chk_active.Checked = True
        ' Save is enabled only when the first row of the privilege lookup carries a nonzero
        ' sys_privilage_value; a null value takes IsNull's default 0 and disables the button.
        btn_update_record.Enabled = IsNull(get_emp_privilage(Privilage_parameters.Allow_To_modifiy_Inventory_Item, Nothing)(0).Item("sys_privilage_value"), 0)
        ' DBNull picks the None row that load_Combo adds, whose value is DBNull too.
        cmb_combo.SelectedValue = DBNull.Value
    End Sub

    ''' <summary>
    ''' Binds cmb_categories to the categories that have a parent (specifications_parent_id set).
    ''' The Arabic or English name is shown according to Selected_Language, and specifications_id is
    ''' the value that load_item_master selects and the save stores as group_id.
    ''' </summary>
    Sub LoadGroups()
        Try

            Dim dt As New DataSet
            Dim strSql As String
            strSql += " select * from inv_specifications_master where specifications_parent_id is not null  ;"


            Dim cmd As New SqlClient.SqlCommand(strSql, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.Parameters.Add("@specifications_parent_id", 0)
            Dim dta As New SqlClient.SqlDataAdapter(cmd)
            dta.Fill(dt, "load_pos_groups")
            cmb_categories.DataSource = dt.Tables(0)


            If Selected_Language = "arabic" Then
                cmb_categories.DisplayMember = "specifications_ar_name"
            Else
                cmb_categories.DisplayMember = "specifications_en_name"
            End If
            cmb_categories.ValueMember = "specifications_id"

            dta.Dispose()
            cmd.Dispose()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Encodes the three VAT radio buttons as 0 none, 1 automatic, 2 included. With none checked
    ''' the function ends without a Return and yields 0, the Integer default. SetVatMode is its
    ''' inverse.
    ''' </summary>
    Function GetVatMode() As Integer
        If rd_no_vat.Checked = True Then
            Return 0
        ElseIf rd_autovat.Checked = True Then
            Return 1
        ElseIf rd_vat_inclued.Checked = True Then
            Return 2
        End If
    End Function
    ''' <summary>
    ''' Checks the radio button for a stored vat_mode; a value other than 0, 1 or 2 leaves the
    ''' current choice unchanged.
    ''' </summary>
    Sub SetVatMode(ByVal vl As Integer)

        Select Case vl
            Case 0
                rd_no_vat.Checked = True
            Case 1
                rd_autovat.Checked = True
            Case 2
                rd_vat_inclued.Checked = True
        End Select


    End Sub
    ''' <summary>
    ''' Reads three result sets in one batch into a fresh dst_data. The adapter names them dt, dt1
    ''' and dt2, so the renames below give the names that load_item_master and the save look up.
    ''' This must run before load_item_master, which reads dt and printers.
    ''' </summary>
    Sub load_data()
        Try
            ' The third query adds a constant false bit column named Select to every printer; it
            ' is the per-item flag that the grid toggles and load_item_master resets.
            Dim strSql As String = "Select * From Inv_price_list_master  where isnull(active,0) = 1 ;" & _
            "select * from inv_unit_master where isnull(active,0)=1;" & _
            "select pos_kitchen_printer_id,pos_kitchen_printer_name,convert(bit,0) as [Select] from pos_kitchen_printer_master;"
            Dim cmd As New SqlClient.SqlCommand(strSql, Connect)

            dst_data = New DataSet
            Dim dta As New SqlClient.SqlDataAdapter(cmd)
            dta.Fill(dst_data, "dt")
            dst_data.Tables(0).TableName = "dt"
            dst_data.Tables(1).TableName = "units"
            dst_data.Tables(2).TableName = "printers"

            dg_printers.DataSource = dst_data
            dg_printers.DataMember = "printers"
            ' The id column stays bound but hidden; the save reads it from the ticked rows.
            dg_printers.Columns("pos_kitchen_printer_id").Visible = False

            cmd.Dispose()
            dta.Dispose()

            load_Combo()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)

        End Try
    End Sub
    ''' <summary>
    ''' Binds cmb_combo to all combos plus an extra None row. Its values are placed by column
    ''' position, so the table's first three columns receive DBNull, "None" and an empty string.
    ''' AcceptChanges marks that row unchanged, and selecting DBNull at the end picks it.
    ''' </summary>
    Sub load_Combo()
        Try
            Dim strSql As String = "Select * From inv_item_combo_master;"
            Dim cmd As New SqlClient.SqlCommand(strSql, Connect)
            Dim dt_combo As New DataSet
            Dim dta_combo As New SqlClient.SqlDataAdapter(cmd)
            dta_combo.Fill(dt_combo, "dt")
            dt_combo.Tables(0).Rows.Add(DBNull.Value, "None", "")
            dt_combo.AcceptChanges()
            cmb_combo.DataSource = dt_combo.Tables(0)
            cmb_combo.DisplayMember = "combo_en_name"
            cmb_combo.ValueMember = "combo_id"

            cmd.Dispose()
            dta_combo.Dispose()

            cmb_combo.SelectedValue = DBNull.Value

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)

        End Try
    End Sub

    ''' <summary>
    ''' A click anywhere in a Select cell, not only on its box, flips the flag; EndEdit and
    ''' RefreshEdit push the new value into the bound printers row and redraw it. Header clicks (row
    ''' -1) are ignored.
    ''' </summary>
    Private Sub dg_printers_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg_printers.CellClick

        If e.RowIndex <> -1 Then
            If e.ColumnIndex = dg_printers.Columns.Item("Select").Index Then
                If dg_printers.Rows(e.RowIndex).Cells.Item("Select").Value = True Then
                    dg_printers.Rows(e.RowIndex).Cells.Item("Select").Value = False
                Else
                    dg_printers.Rows(e.RowIndex).Cells.Item("Select").Value = True
                End If
                dg_printers.EndEdit()
                dg_printers.RefreshEdit()
            End If
        End If

    End Sub

    Private Sub dg_printers_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg_printers.CellContentClick
        ' A click on a Select box: after dg_printers_CellClick has toggled the cell, Mono's check box
        ' toggles its own edit value back and commits it when the user moves on. That edit is dropped.
        If e.ColumnIndex = dg_printers.Columns("Select").Index Then dg_printers.CancelEdit()
    End Sub

    ''' <summary>
    ''' Replaces the default check box in the Select column with an on or off toggle image stretched
    ''' over the whole cell. Setting Handled stops the grid from painting the cell itself, so a cell
    ''' with no value shows only its back color.
    ''' </summary>
    Private Sub dg_printers_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dg_printers.CellPainting
        Dim myRec As Rectangle
        If (e.RowIndex <> -1) Then


            If e.ColumnIndex = dg_printers.Columns("Select").Index Then

                myRec = New Rectangle(e.CellBounds.X + 1, e.CellBounds.Y + 1, e.CellBounds.Width - 4, e.CellBounds.Height - 4)
                Dim back As New SolidBrush(e.CellStyle.BackColor)
                Dim gridLineColor As New SolidBrush(dg_printers.GridColor)
                Dim gridLinePen As New Pen(gridLineColor)
                Dim bWidth As Integer = 2
                Try
                    e.Graphics.FillRectangle(back, e.CellBounds)
                    If e.Value IsNot Nothing Then
                        If e.Value = True Then
                            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                            e.Graphics.DrawImage(My.Resources.icons8_toggle_on_32, e.CellBounds)
                        Else
                            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                            e.Graphics.DrawImage(My.Resources.icons8_toggle_off_32, e.CellBounds)

                        End If
                    End If
                    e.Handled = True
                Finally

                    gridLinePen.Dispose()
                    gridLineColor.Dispose()
                    back.Dispose()

                End Try
            End If

        End If
    End Sub
    ''' <summary>
    ''' Loads one item and rebuilds the parts of the form that depend on it; the stored procedure
    ''' must return nine result sets in the order the renames below expect. When no item row comes
    ''' back (id 0 or a missing id), the text boxes, days and lists keep their current values.
    ''' Printer flags, photo and price grid are still rebuilt from the empty tables, which is why
    ''' the clear and find paths call Clear_form first.
    ''' </summary>
    Sub load_item_master(ByVal item_master_id As Integer)
        Try
            Get_Connection()

            mydst = New DataSet
            Dim strSql As String = "load_inv_item_master"
            Dim cmd As New SqlClient.SqlCommand(strSql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@item_master_id", item_master_id)
            Dim dta As New SqlClient.SqlDataAdapter(cmd)
            dta.Fill(mydst, "load_inv_item_master")
            mydst.Tables(0).TableName = "item"
            mydst.Tables(1).TableName = "itemspecific"
            mydst.Tables(2).TableName = "itemcodes"
            mydst.Tables(3).TableName = "barcode"
            mydst.Tables(4).TableName = "barcodespecific"
            mydst.Tables(5).TableName = "finishgoods"
            mydst.Tables(6).TableName = "photo"
            mydst.Tables(7).TableName = "price_list"
            mydst.Tables(8).TableName = "printers"

            If mydst.Tables.Count > 0 AndAlso mydst.Tables("item").Rows.Count > 0 Then
                txt_item_name.Text = IsNull(mydst.Tables("item").Rows(0).Item("item_master_en_name"), "")
                txt_other_name.Text = IsNull(mydst.Tables("item").Rows(0).Item("item_master_ar_name"), "")
                ' A null active flag takes the default 0 and unchecks the box; the day boxes below
                ' follow the same rule.
                chk_active.Checked = IsNull(mydst.Tables("item").Rows(0).Item("active"), 0)
                txt_on_hand.Text = IsNull(mydst.Tables("item").Rows(0).Item("on_hand_qty"), 0)
                chk_Saturday.Checked = IsNull(mydst.Tables("item").Rows(0).Item("Saturday"), 0)
                chk_sunday.Checked = IsNull(mydst.Tables("item").Rows(0).Item("Sunday"), 0)
                chk_monday.Checked = IsNull(mydst.Tables("item").Rows(0).Item("Monday"), 0)
                chk_Tuesday.Checked = IsNull(mydst.Tables("item").Rows(0).Item("Tuesday"), 0)
                chk_Wednesday.Checked = IsNull(mydst.Tables("item").Rows(0).Item("Wednesday"), 0)
                chk_Thursday.Checked = IsNull(mydst.Tables("item").Rows(0).Item("Thursday"), 0)
                chk_Friday.Checked = IsNull(mydst.Tables("item").Rows(0).Item("Friday"), 0)
                SetVatMode(IsNull(mydst.Tables("item").Rows(0).Item("vat_mode"), 0))
                ' A null modifier group becomes "0", the None row that Load_Modifires_Grops adds.
                cmb_modifires_template.SelectedValue = IsNull(mydst.Tables("item").Rows(0).Item("modifire_group_id"), "0")
                ' combo_id is passed as is, so a null selects the None row of load_Combo, whose
                ' value is DBNull as well.
                cmb_combo.SelectedValue = mydst.Tables("item").Rows(0).Item("combo_id")
                cmb_tax_group.SelectedValue = IsNull(mydst.Tables("item").Rows(0).Item("tax_group_id"), 0)
                cmb_categories.SelectedValue = IsNull(mydst.Tables("item").Rows(0).Item("group_id"), 0)

            End If


            ' Sets each printer's Select flag from whether the item's printer table has a row with
            ' its id. For example, an item linked to printers 2 and 5 ticks exactly those two and
            ' clears every other.
            For Each dr As DataRow In dst_data.Tables("printers").Rows

                Dim cnt As Integer = mydst.Tables("printers").Select("pos_kitchen_printer_id=" & dr("pos_kitchen_printer_id")).Length
                If cnt > 0 Then
                    dr("Select") = True
                ElseIf cnt = 0 Then
                    dr("Select") = False
                End If

            Next

            ' Accepting the flags makes them the unchanged baseline of the printers table.
            dst_data.Tables("printers").AcceptChanges()

            dg_printers.DataSource = dst_data
            dg_printers.DataMember = "printers"
            dg_printers.Columns("Select").Width = 40
            dg_printers.Columns("pos_kitchen_printer_name").ReadOnly = True

            ' Cleared first so that an item without a stored photo does not keep the previous
            ' item's picture.
            pic_photo.Image = Nothing
            If mydst.Tables("photo").Rows.Count > 0 Then
                Dim dr_photo As DataRow = mydst.Tables("photo").Rows(0)
                ' A stored photo's bytes are wrapped in a MemoryStream and decoded into a Bitmap;
                ' an empty array leaves the box empty.
                If Not IsNothing(dr_photo.Item("photo")) AndAlso Not IsDBNull(dr_photo.Item("photo")) Then
                    Dim imagebt() As Byte = dr_photo("photo")
                    If imagebt.Length > 0 Then
                        Dim _ImageStream As New MemoryStream(imagebt, True)
                        _ImageStream.Write(imagebt, 0, imagebt.Length)
                        pic_photo.Image = New Bitmap(_ImageStream)

                    End If
                    imagebt = Nothing
                End If
            End If


            ' Builds one pivot row per distinct barcode, barcode_master_id and avg_cost, while the
            ' flat price_list table has one row per size and price list. For example, flat rows
            ' (Small, id 10, list 1, 5), (Small, id 10, list 2, 6) and (Large, id 11, list 1, 8)
            ' give two pivot rows, Small and Large.
            dt_price_list = mydst.Tables("price_list").DefaultView.ToTable(True, "barcode", "barcode_master_id", "avg_cost")
            dt_price_list.TableName = "price_list"
            ' Adds one price column per active price list, named after the list in the current
            ' language. A duplicate name, or one equal to an existing column such as barcode,
            ' makes Columns.Add throw and the Catch report it. Namespace keeps the list id, and
            ' Caption "PR" marks the column for the fill loop below and for the save.
            For Each dr As DataRow In dst_data.Tables("dt").Rows

                If Selected_Language = "arabic" Then
                    dt_price_list.Columns.Add(dr("price_list_master_ar_name"), GetType(String))

                    dt_price_list.Columns(dt_price_list.Columns.Count - 1).Namespace = dr("price_list_master_id")
                    dt_price_list.Columns(dt_price_list.Columns.Count - 1).ColumnName = dr("price_list_master_ar_name")
                    dt_price_list.Columns(dt_price_list.Columns.Count - 1).Caption = "PR"
                Else
                    dt_price_list.Columns.Add(dr("price_list_master_en_name"), GetType(String))
                    dt_price_list.Columns(dt_price_list.Columns.Count - 1).Namespace = dr("price_list_master_id")


                    dt_price_list.Columns(dt_price_list.Columns.Count - 1).Caption = "PR"
                    dt_price_list.Columns(dt_price_list.Columns.Count - 1).ColumnName = dr("price_list_master_en_name")

                End If

            Next

            ' Fills each price cell from the flat row with the same barcode_master_id and price
            ' list id. Continuing the example, Small gets 5 and 6, and Large gets 8 under list 1
            ' and stays empty under list 2.
            For Each drnew As DataRow In dt_price_list.Rows
                For Each column As DataColumn In dt_price_list.Columns
                    If column.Caption = "PR" Then
                        Dim idorig As String = column.Namespace
                        Dim drwolddata() As DataRow = mydst.Tables("price_list").Select("barcode_master_id='" & drnew("barcode_master_id") & "' and price_list_master_id='" & idorig & "'")
                        If drwolddata.Length > 0 Then
                            drnew(column) = drwolddata(0)("sales_price")
                        End If
                    End If
                Next
            Next




            ' Accepted so that the loaded prices are the unchanged baseline before the grid binds.
            dt_price_list.AcceptChanges()
            ' Under Mono the grid's own new row, bound to this table, loses what is typed in it:
            ' entering it adds a blank table row, and each table row it adds gets a second grid row
            ' with none behind it, where what is typed is not kept. So the grid adds no rows; a blank
            ' table row stands last instead, and a value typed in it adds the next one.
            dg_price_list.AllowUserToAddRows = False
            dt_price_list.Rows.Add()
            dg_price_list.DataSource = dt_price_list
            If Selected_Language = "arabic" Then
                dg_price_list.Columns("barcode").HeaderText = "سعر الصنف او الباركود"
            Else
                dg_price_list.Columns("barcode").HeaderText = "Size Name Or Barcode"

            End If

            ' Id and average cost stay bound but hidden: the save reuses barcode_master_id to
            ' update an existing size and writes avg_cost back unchanged.
            dg_price_list.Columns("barcode_master_id").Visible = False
            dg_price_list.Columns("avg_cost").Visible = False


            cmd.Dispose()
            dta.Dispose()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Order matters: load_data fills dst_data, which load_item_master reads, and the category and
    ''' modifier lists must exist before load_item_master selects values in them. Clear_form sets
    ''' item_id to 0, so the form always opens on a new, empty item.
    ''' </summary>
    Private Sub frm_items_master_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.DesignMode = True Then Return

        load_data()
        LoadGroups()
        Load_Modifires_Grops()


        Clear_form()

        load_item_master(item_id)
        ' Appends a placeholder row to the item table by column position. With id 0 no row was
        ' loaded, so this one becomes Rows(0), which update_item_master reads when it compares the
        ' name at save.
        mydst.Tables("item").Rows.Add(0, "", "", 0, True, Now)

        Set_OpenDialogFilter(OpenFileDialog3)

        load_tax_group()
    End Sub

    ''' <summary>
    ''' ToTable(True, ...) keeps one row per distinct id and name pair from Vat_Group_Details, so a
    ''' group that appears on several detail rows is listed once.
    ''' </summary>
    Sub load_tax_group()
        cmb_tax_group.DataSource = Vat_Group_Details.DefaultView.ToTable(True, "tax_group_id", "tax_group_en_name", "tax_group_ar_name")
        cmb_tax_group.DisplayMember = "tax_group_en_name"
        cmb_tax_group.ValueMember = "tax_group_id"

    End Sub
    ''' <summary>
    ''' Same reset as on load: clear the fields, reload id 0 to empty the grids and photo, and add
    ''' the placeholder item row.
    ''' </summary>
    Private Sub btn_clear_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_clear_record.Click
        Clear_form()
        load_item_master(item_id)
        mydst.Tables("item").Rows.Add(0, "", "", 0, True, Now)
    End Sub

    ''' <summary>
    ''' Opens the search dialog. On OK the form is cleared even if no record was chosen, and the
    ''' chosen row's item_master_id is then loaded.
    ''' </summary>
    Private Sub btn_find_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_find_record.Click
        Dim frm As New fnd_item_master
        Dim res As DialogResult = frm.ShowDialog()
        If res = Windows.Forms.DialogResult.OK Then
            Clear_form()
            If Not IsNothing(frm.selected_record) Then
                item_id = CInt(frm.selected_record.Cells("item_master_id").Value)
                load_item_master(item_id)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes all category links of item_id (flag all) so that update_item_master_specific can
    ''' insert the current category. It also sets the StoredProcedure type that the next helpers in
    ''' update_item_master run with.
    ''' </summary>
    Sub delete_inv_item_master_specifications(ByVal cmd As SqlClient.SqlCommand)
        Try
            cmd.Parameters.Clear()
            cmd.CommandType = CommandType.StoredProcedure

            cmd.CommandText = "delete_inv_item_master_specifications"
            cmd.Parameters.Add("@item_master_id", item_id)
            cmd.Parameters.Add("@flag", "all")
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            myTrans.Rollback()
        End Try
    End Sub
    ''' <summary>
    ''' Runs with whatever CommandType the shared command already has, so the caller must have set
    ''' StoredProcedure.
    ''' </summary>
    Sub delete_inv_item_code_master(ByVal cmd As SqlClient.SqlCommand)
        Try
            cmd.Parameters.Clear()
            cmd.CommandText = "delete_inv_item_code_master"
            cmd.Parameters.Add("@item_master_id", item_id)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            myTrans.Rollback()
        End Try
    End Sub

    Sub delete_item_master_barcodes(ByVal cmd As SqlClient.SqlCommand, ByVal item_master_id As Integer)
        Try
            cmd.Parameters.Clear()

            cmd.CommandText = "delete_item_master_barcodes"
            cmd.Parameters.Add("@item_master_id", item_master_id)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            myTrans.Rollback()
        End Try
    End Sub
    ''' <summary>
    ''' Clears the specification links of one barcode before update_item_master_barcodes adds them
    ''' again.
    ''' </summary>
    Sub delete_inv_barcode_specifications(ByVal cmd As SqlClient.SqlCommand, ByVal item_master_id As Integer, ByVal barcode_master_id As Integer)
        Try
            cmd.Parameters.Clear()

            cmd.CommandText = "delete_inv_barcode_specifications"
            cmd.Parameters.Add("@item_master_id", item_master_id)
            cmd.Parameters.Add("@barcode_master_id", barcode_master_id)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            myTrans.Rollback()
        End Try
    End Sub
    ''' <summary>
    ''' Inserts or updates one item-to-category link; update_item_master passes id 0 right after
    ''' deleting all links, with the category chosen in cmb_categories.
    ''' </summary>
    Sub update_item_master_specific(ByVal cmd As SqlClient.SqlCommand, ByVal item_master_specifications_id As Integer, ByVal item_master_id As Integer, ByVal specifications_id As Integer)
        Try
            cmd.Parameters.Clear()
            cmd.CommandText = "update_inv_item_master_specifications"

            cmd.Parameters.Add("@item_master_specifications_id", item_master_specifications_id)
            cmd.Parameters.Add("@item_master_id", item_master_id)
            cmd.Parameters.Add("@specifications_id", specifications_id)
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Adds one specification link for a barcode; its caller passes the id that the barcode
    ''' procedure returned.
    ''' </summary>
    Sub update_barcode_specific(ByVal cmd As SqlClient.SqlCommand, ByVal item_master_id As Integer, ByVal specifications_id As Integer, barcode_master_id As Integer)
        Try
            cmd.Parameters.Clear()

            cmd.CommandText = "update_inv_barcode_specifications"

            cmd.Parameters.Add("@barcode_master_id", barcode_master_id)
            cmd.Parameters.Add("@item_master_id", item_master_id)
            cmd.Parameters.Add("@specifications_id", specifications_id)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Saves one barcode through an InputOutput id: a status of "new" sends 0, any other status
    ''' sends the given id, and the value read back is the id the procedure leaves there. The
    ''' barcode's specifications are then rewritten: local rows are found and old links deleted
    ''' under the id the caller passed, and each link is added again under the returned id. For
    ''' example, local id 5 returned as 61 moves its specifications to 61.
    ''' </summary>
    Sub update_item_master_barcodes(ByVal cmd As SqlClient.SqlCommand, ByVal barcode_master_id As Object, ByVal item_master_id As Object, ByVal barcode As Object, ByVal barcode_name As Object, ByVal unit_master_id As Object, ByVal factor As Object, ByVal active As Object, ByVal status As Object)
        Try
            cmd.Parameters.Clear()

            cmd.CommandText = "update_inv_barcode_master"
            cmd.Parameters.Add("@barcode_master_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            If status = "new" Then
                cmd.Parameters("@barcode_master_id").Value = 0
            Else
                cmd.Parameters("@barcode_master_id").Value = barcode_master_id
            End If



            cmd.Parameters.Add("@item_master_id", item_master_id)
            cmd.Parameters.Add("@barcode", barcode)
            cmd.Parameters.Add("@barcode_name", barcode_name)
            cmd.Parameters.Add("@unit_master_id", unit_master_id)
            cmd.Parameters.Add("@factor", factor)
            cmd.Parameters.Add("@active", active)
            cmd.ExecuteNonQuery()
            Dim barcode_mid As Integer = cmd.Parameters("@barcode_master_id").Value
            Dim dr As DataRow() = mydst.Tables("barcodespecific").Select("barcode_master_id=" & barcode_master_id)

            delete_inv_barcode_specifications(cmd, item_master_id, barcode_master_id)
            For Each drnew As DataRow In dr

                update_barcode_specific(cmd, item_id, drnew("specifications_id"), barcode_mid)
            Next

        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Same new-or-existing rule as the barcode save: "new" sends item_code_id 0, otherwise the
    ''' given id.
    ''' </summary>
    Function update_item_master_codes(ByVal cmd As SqlClient.SqlCommand, ByVal item_master_id As Integer, ByVal item_code_id As Integer, ByVal item_code As String, ByVal item_code_description As String, ByVal item_code_type_id As Integer, ByVal status As String) As Boolean
        Try
            cmd.Parameters.Clear()
            cmd.CommandText = "update_inv_item_code_master"
            cmd.Parameters.Add("@item_master_id", item_master_id)
            If status = "new" Then
                cmd.Parameters.Add("@item_code_id", 0)
            Else
                cmd.Parameters.Add("@item_code_id", item_code_id)
            End If
            cmd.Parameters.Add("@item_code_master_type_id", item_code_type_id)
            cmd.Parameters.Add("@item_code", item_code)
            cmd.Parameters.Add("@item_code_descr", item_code_description)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function
    ''' <summary>
    ''' Saves the whole form in one transaction: the item row (returning its id), the day, VAT and
    ''' list columns, the category link, the photo, the price list with its barcodes, the kitchen
    ''' printers and a rename record; it then commits and reloads. Each step reuses cmd and clears
    ''' its parameters first, so every statement carries only its own.
    ''' </summary>
    Sub update_item_master()
        Try
            Dim cnn As SqlClient.SqlConnection = Get_Connection()
            Dim cmd As SqlClient.SqlCommand = cnn.CreateCommand
            cmd.CommandType = CommandType.StoredProcedure
            myTrans = cnn.BeginTransaction
            ' Must assign both transaction object and connection
            ' to Command object for a pending local transaction
            cmd.Connection = cnn
            cmd.Transaction = myTrans

            Try
                cmd.CommandText = "update_inv_item_master"
                ' InputOutput lets the procedure hand back the id; for a new item, item_id is 0
                ' going in.
                cmd.Parameters.Add("@item_master_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
                cmd.Parameters("@item_master_id").Value = item_id
                cmd.Parameters.Add("@item_master_en_name", txt_item_name.Text)
                cmd.Parameters.Add("@item_master_ar_name", txt_other_name.Text)
                cmd.Parameters.Add("@unit_master_id", 1)
                cmd.Parameters.Add("@inv_allocation_cost_method_id", 1)
                cmd.Parameters.Add("@active", chk_active.Checked)
                cmd.Parameters.Add("@on_hand_qty", txt_on_hand.Text)
                cmd.Parameters.Add("@item_code", "")
                cmd.ExecuteNonQuery()
                ' From here on item_id is the stored id, so a new item's later rows are written
                ' under it and the form shows it.
                item_id = cmd.Parameters("@item_master_id").Value

                cmd.Parameters.Clear()


                ' The days, VAT mode and list selections, which the procedure call does not pass,
                ' are written by a plain UPDATE on the same transaction.
                cmd.CommandType = CommandType.Text
                Dim strSql As String = "update inv_item_master set Saturday=@Saturday, Sunday=@Sunday, Monday=@Monday, Tuesday=@Tuesday, Wednesday=@Wednesday, Thursday=@Thursday, Friday=@Friday,vat_mode=@vat_mode,modifire_group_id=@modifire_group_id,combo_id=@combo_id,tax_group_id=@tax_group_id,group_id=@group_id  where item_master_id=@item_master_id;"
                cmd.CommandText = strSql
                cmd.Parameters.Add("@item_master_id", item_id)
                cmd.Parameters.Add("@Saturday", chk_Saturday.Checked)
                cmd.Parameters.Add("@Sunday", chk_sunday.Checked)
                cmd.Parameters.Add("@Monday", chk_monday.Checked)
                cmd.Parameters.Add("@Tuesday", chk_Tuesday.Checked)
                cmd.Parameters.Add("@Wednesday", chk_Wednesday.Checked)
                cmd.Parameters.Add("@Thursday", chk_Thursday.Checked)
                cmd.Parameters.Add("@Friday", chk_Friday.Checked)
                cmd.Parameters.Add("@vat_mode", GetVatMode())
                cmd.Parameters.Add("@modifire_group_id", cmb_modifires_template.SelectedValue)
                cmd.Parameters.Add("@combo_id", cmb_combo.SelectedValue)
                cmd.Parameters.Add("@tax_group_id", cmb_tax_group.SelectedValue)
                cmd.Parameters.Add("@group_id", cmb_categories.SelectedValue)
                cmd.ExecuteNonQuery()


                ' Category link: all links are removed, then the selected category is added back.
                delete_inv_item_master_specifications(cmd)
                update_item_master_specific(cmd, 0, item_id, cmb_categories.SelectedValue)
                ' Photo: the stored one is removed and, when the box holds an image, saved again
                ' with barcode id 0 in the format it was loaded in (RawFormat).
                delete_inv_item_master_photos(cmd, item_id, 0)
                If Not IsNothing(pic_photo.Image) Then
                    cmd.Parameters.Clear()
                    cmd.CommandText = "update_inv_item_master_photos"
                    cmd.CommandType = CommandType.StoredProcedure
                    cmd.Parameters.Add("@item_master_id", item_id)
                    cmd.Parameters.Add("@barcode_master_id", 0)
                    cmd.Parameters.Add("@image_descr", "")
                    Dim _ImageStream As New MemoryStream
                    pic_photo.Image.Save(_ImageStream, pic_photo.Image.RawFormat)
                    cmd.Parameters.Add("@photo", _ImageStream.ToArray())
                    cmd.ExecuteNonQuery()
                End If

                ' Prices: every stored price row of the item is deleted and each grid row is
                ' written again, so a size removed from the grid disappears from the database.
                delete_inv_item_price_list(cmd, item_id)
                Dim cols(dt_price_list.Columns.Count - 1) As String
                For i = 0 To dt_price_list.Columns.Count - 1

                    cols(i) = dt_price_list.Columns(i).ColumnName
                Next

                ' ToTable(True, all columns) drops grid rows that match in every column, so a
                ' duplicated size line is saved once. (A new DataView: Mono's AsDataView throws.)
                dt_price_list = New DataView(dt_price_list).ToTable(True, cols)
                ' dt_price_list is now a new table, no longer the one bound to dg_price_list; the
                ' reload after commit binds it. An item with no size rows still gets one: a blank
                ' row saves an empty barcode with price 0 under each price list.
                If dt_price_list.Rows.Count = 0 Then
                    dt_price_list.Rows.Add()
                End If
                ' update_inv_item_price_list saves the row's barcode and then one price per price
                ' list column.
                For Each dr As DataRow In dt_price_list.Rows
                    update_inv_item_price_list(cmd, dr, item_id)
                Next


                ' Printers: all links are removed, then one is added for each printer whose Select
                ' flag is ticked.
                delete_kitchen_printer_items(cmd, item_id)
                For Each dr As DataRow In dst_data.Tables("printers").Select("Select=True")
                    update_pos_kitchen_printer_items_per_item(cmd, dr, item_id)
                Next
                ' When the English name differs from the one loaded, the change is logged in
                ' inv_replace_items, with the same id as both old and new item.
                If Not IsNothing(mydst) AndAlso mydst.Tables.Count > 0 AndAlso mydst.Tables("item").Rows.Count > 0 AndAlso txt_item_name.Text <> mydst.Tables("item").Rows(0).Item("item_master_en_name") Then
                    cmd.Parameters.Clear()
                    cmd.CommandText = "insert into  inv_replace_items  (old_item_id, new_item_id, old_item_name, new_item_name) values (@old_item_id, @new_item_id, @old_item_name, @new_item_name)"
                    cmd.CommandType = CommandType.Text
                    cmd.Parameters.Add("@old_item_id", item_id)
                    cmd.Parameters.Add("@new_item_id", item_id)
                    cmd.Parameters.Add("@old_item_name", mydst.Tables("item").Rows(0).Item("item_master_en_name"))
                    cmd.Parameters.Add("@new_item_name", txt_item_name.Text)
                    cmd.ExecuteNonQuery()
                End If



                ' The commit comes before the connection is closed; ClearAllPools empties every
                ' connection pool of the process, not only this connection's.
                myTrans.Commit()
                If Not IsNothing(cnn) Then
                    If cnn.State = ConnectionState.Open Then
                        System.Data.SqlClient.SqlConnection.ClearAllPools()
                        cnn.Close()
                    End If
                    cnn.Dispose()
                End If
                cmd.Dispose()
                ' Reloading rebuilds the grids from what was stored, including the blank last
                ' price row, and frmsplash.load_pos_groups runs again for the branch.
                load_item_master(item_id)
                frmsplash.load_pos_groups(branch_master_id)
                MsgBox("item updated successfully", MsgBoxStyle.OkOnly, MessageBoxIcon.None)

            Catch ex As Exception
                ' Disposing an uncommitted SqlTransaction rolls it back; the inner Catch only logs
                ' a failure of that rollback.
                Try
                    myTrans.Dispose()
                    MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                Catch sqlex As SqlClient.SqlException
                    If Not myTrans.Connection Is Nothing Then
                        Console.WriteLine("An exception of type " & sqlex.GetType().ToString() & _
                            " was encountered while attempting to roll back the transaction.")
                    End If
                End Try

                Console.WriteLine("An exception of type " & ex.GetType().ToString() & _
                    "was encountered while inserting the data.")
                Console.WriteLine("Neither record was written to database.")
            Finally
                ' Also runs after a commit, where disposing the committed transaction has no
                ' further effect.
                myTrans.Dispose()
            End Try

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the next free numeric barcode, at least 11 digits long. It starts at one more than
    ''' the largest all-digit barcode stored and is raised past any larger numeric barcode already
    ''' in the grid. For example, a stored maximum of 41 gives 00000000042, and a grid row holding
    ''' 00000000050 then makes it 00000000051.
    ''' </summary>
    Function Generate_Barcode() As String
        Try
            Dim barcode As String
            ' A pattern of eleven zeros pads to 11 digits; longer numbers keep all their digits.
            Dim factor As String = "00000000000"

            Dim ct As Integer = 1
            Dim strsql As String = ""
            strsql += " select @barcode  = (select max(convert(bigint,barcode)) from inv_barcode_master where (ISNUMERIC(barcode)=1) ) ;"

            Dim cmd As New SqlClient.SqlCommand(strsql, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@barcode", SqlDbType.BigInt).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@barcode").Value = 0


            cmd.ExecuteNonQuery()


            barcode = Format(IsNull(cmd.Parameters("@barcode").Value, 0) + 1, factor)

            ' The candidate only grows: a row at or above it moves it to that row plus one, and a
            ' row below it stays below. The result therefore differs from every numeric barcode in
            ' the grid.
            For Each dr As DataRow In dt_price_list.Rows
                If IsNumeric(dr("barcode")) AndAlso CLng(dr("barcode")) >= CLng(barcode) Then
                    barcode = Format(CLng(dr("barcode")) + 1, factor)
                End If
            Next

            Return barcode

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)

        End Try
    End Function

    ''' <summary>
    ''' Writes one grid row. For each "PR" column the batch first upserts the barcode: if no
    ''' inv_barcode_master row with this id and item exists, it takes the highest id in the table
    ''' plus one and inserts; otherwise it updates. The id comes back through the InputOutput
    ''' parameter and is reused for the next column. For a new size with two price lists, the first
    ''' column inserts barcode id, say, 57 and saves its price, and the second finds 57, only
    ''' updates, then saves the second price.
    ''' </summary>
    Sub update_inv_item_price_list(ByVal cmd As SqlClient.SqlCommand, ByVal dr As DataRow, ByVal item_master_id As Integer)
        Try
            Dim barcode_mid As Integer = IsNull(dr("barcode_master_id"), 0)
            For Each column As DataColumn In dt_price_list.Columns
                If column.Caption = "PR" Then

                    cmd.Parameters.Clear()
                    Dim stsql As String = "declare @counter int ; set @counter = (select count(*) from inv_barcode_master where barcode_master_id=@barcode_master_id and item_master_id=@item_master_id ) ;"
                    stsql += "if @counter = 0 begin "
                    stsql += " set @barcode_master_id = isnull((select max(barcode_master_id) from inv_barcode_master),0)+1;"
                    stsql += " insert into inv_barcode_master (barcode_master_id, item_master_id, barcode, barcode_name, unit_master_id, factor, active) values (@barcode_master_id, @item_master_id, @barcode, @barcode, 1, 1, 1); end "
                    stsql += "if @counter > 0 begin "
                    stsql += "update inv_barcode_master set item_master_id=@item_master_id,barcode=@barcode,barcode_name=@barcode,unit_master_id=1," & vbNewLine
                    stsql += "factor=1,active=1,modifiy_date=(getdate())  where barcode_master_id=@barcode_master_id and item_master_id=@item_master_id; end "
                    cmd.CommandText = stsql
                    cmd.CommandType = CommandType.Text
                    cmd.Parameters.Add("@item_master_id", item_master_id)
                    cmd.Parameters.Add("@barcode", IsNull(dr("barcode"), ""))
                    cmd.Parameters.Add("@barcode_master_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
                    cmd.Parameters("@barcode_master_id").Value = barcode_mid


                    cmd.ExecuteNonQuery()
                    barcode_mid = cmd.Parameters("@barcode_master_id").Value

                    cmd.Parameters.Clear()
                    cmd.CommandText = "update_inv_item_price_list"
                    cmd.CommandType = CommandType.StoredProcedure
                    cmd.Parameters.Add("@item_price_list_id", 0)
                    cmd.Parameters.Add("@item_master_id", item_master_id)
                    cmd.Parameters.Add("@price_list_master_id", column.Namespace)
                    ' Sales and net price are both taken from the cell; an empty cell saves 0.
                    cmd.Parameters.Add("@sales_price", CDbl(IsNull(dr(column.ColumnName), 0)))

                    cmd.Parameters.Add("@net_price", CDbl(IsNull(dr(column.ColumnName), 0)))
                    cmd.Parameters.Add("@max_discount", 0)
                    cmd.Parameters.Add("@barcode_master_id", barcode_mid)
                    cmd.Parameters.Add("@barcode", IsNull(dr("barcode"), ""))
                    cmd.Parameters.Add("@factor", 1)
                    cmd.Parameters.Add("@unit_master_id", 1)
                    ' The hidden average cost is written back as loaded, 0 when null.
                    cmd.Parameters.Add("@avg_cost", IsNull(dr("avg_cost"), 0))
                    cmd.ExecuteNonQuery()

                End If

            Next

        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub


    Sub update_pos_kitchen_printer_items_per_item(ByVal cmd As SqlClient.SqlCommand, ByVal dr As DataRow, ByVal item_master_id As Integer)
        Try
            cmd.Parameters.Clear()
            cmd.CommandText = "update_pos_kitchen_printer_items_per_item"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@item_master_id", item_master_id)
            cmd.Parameters.Add("@pos_kitchen_printer_id", dr("pos_kitchen_printer_id"))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Saves one photo row, for the item or for one of its barcodes, from the image_descr and photo
    ''' columns of the given row.
    ''' </summary>
    Sub update_item_photo(ByVal cmd As SqlClient.SqlCommand, ByVal dr As DataRow, ByVal item_master_id As Integer, ByVal barcode_master_id As Integer)
        Try
            cmd.Parameters.Clear()
            cmd.CommandText = "update_inv_item_master_photos"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@item_master_id", item_master_id)
            cmd.Parameters.Add("@barcode_master_id", barcode_master_id)
            cmd.Parameters.Add("@image_descr", dr("image_descr"))
            cmd.Parameters.Add("@photo", dr("photo"))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Joins the item_price_list_id of every loaded price row marked old with commas; for example,
    ''' ids 4 and 9 give "4,9".
    ''' </summary>
    Function get_old_price_list_id() As String
        Dim strold As String
        For Each dr As DataRow In mydst.Tables("price_list").Rows
            If dr("status") = "old" Then
                If strold = Nothing Then
                    strold = dr("item_price_list_id")
                Else
                    strold += "," & dr("item_price_list_id")
                End If

            End If

        Next

        Return IsNull(strold, 0)
    End Function

    Sub delete_kitchen_printer_items(ByVal cmd As SqlClient.SqlCommand, ByVal item_master_id As Integer)
        Try
            cmd.Parameters.Clear()
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "delete_kitchen_printer_items"
            cmd.Parameters.Add("@item_master_id", item_master_id)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)

        End Try
    End Sub

    ''' <summary>
    ''' Deletes every price row of the item; update_item_master then writes each grid row back.
    ''' </summary>
    Sub delete_inv_item_price_list(ByVal cmd As SqlClient.SqlCommand, ByVal item_master_id As Integer)
        Try
            cmd.Parameters.Clear()
            cmd.CommandType = CommandType.Text
            cmd.CommandText = "delete inv_item_price_list Where item_master_id=@item_master_id;"

            cmd.Parameters.Add("@item_master_id", item_master_id)
            cmd.Parameters.Add("@item_price_list_id", get_old_price_list_id())
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Runs with the StoredProcedure type that delete_inv_item_master_specifications left on cmd
    ''' earlier in update_item_master, which passes barcode id 0.
    ''' </summary>
    Sub delete_inv_item_master_photos(ByVal cmd As SqlClient.SqlCommand, ByVal item_master_id As Integer, ByVal barcode_master_id As Integer)
        Try


            cmd.Parameters.Clear()
            cmd.CommandText = "delete_inv_item_master_photos"
            cmd.Parameters.Add("@item_master_id", item_master_id)
            cmd.Parameters.Add("@barcode_master_id", barcode_master_id)
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the name, then commits the cell edits in both grids so that the values being typed
    ''' reach the bound tables before update_item_master reads them.
    ''' </summary>
    Private Sub btn_update_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_update_record.Click
        If txt_item_name.Text = "" Then
            MsgBox("Please,enter item name !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Return
        End If

        If dg_price_list.IsCurrentCellInEditMode Then
            dg_price_list.UpdateCellValue(dg_price_list.CurrentCell.ColumnIndex, dg_price_list.CurrentCell.RowIndex)
        End If
        If dg_printers.IsCurrentCellInEditMode Then
            dg_printers.UpdateCellValue(dg_printers.CurrentCell.ColumnIndex, dg_printers.CurrentCell.RowIndex)
        End If
        dg_printers.EndEdit()
        dg_printers.RefreshEdit()
        ' The printer flags are accepted as the new baseline.
        dst_data.Tables("printers").AcceptChanges()


        ' The cell being typed in is ended, the grid's current cell let go and blank rows (the last
        ' one, kept for the next size) dropped: under Mono a row removed under the current cell,
        ' as AcceptChanges here did, stays the current one, and the reload then stops in
        ' OnCellLeave (ArgumentOutOfRangeException).
        dg_price_list.EndEdit()
        BindingContext(dt_price_list).EndCurrentEdit()
        dg_price_list.CurrentCell = Nothing
        ' Select() returns an array, so rows can be removed while looping over it. A row counts as
        ' blank only when every value, hidden ones included, is null or empty, so a row holding
        ' only a barcode such as Small is kept.
        For Each dr As DataRow In dt_price_list.Select()
            If dr.ItemArray.All(Function(v) IsNull(v, "").ToString() = "") Then dt_price_list.Rows.Remove(dr)
        Next
        dg_price_list.RefreshEdit()
        update_item_master()

    End Sub

    ''' <summary>
    ''' Hands mydst to the barcode editor. OK adopts the dataset it returns and accepts its changes;
    ''' Cancel rejects every pending change in mydst.
    ''' </summary>
    Private Sub btn_sub_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not IsNothing(mydst) Then
            Dim frm As New frm_edit_barcode
            frm.dst_barcode = mydst
            frm.item_master_id = item_id
            Dim res As DialogResult = frm.ShowDialog
            If res = Windows.Forms.DialogResult.OK Then
                mydst = frm.dst_barcode
                mydst.AcceptChanges()
            Else
                mydst.RejectChanges()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Next local id for a category link: the largest item_master_specifications_id in the table
    ''' plus one, with nulls counted as 0. Ids 2 and 5 give 6, and an empty table gives 1.
    ''' </summary>
    Function get_new_specific_id() As Integer
        Dim max As Integer
        For Each dr As DataRow In mydst.Tables("itemspecific").Rows
            If IsNull(dr("item_master_specifications_id"), 0) > max Then
                max = dr("item_master_specifications_id")
            End If
        Next

        Return max + 1
    End Function
    ''' <summary>
    ''' Adds a category link for each node picked in the tree whose Name, used as specifications_id,
    ''' is not already linked. New rows are marked "new" and get local ids from get_new_specific_id.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not IsNothing(mydst) Then
            Dim frm As New frm_select_specification
            Dim res As DialogResult = frm.ShowDialog

            If res = Windows.Forms.DialogResult.OK Then
                Dim ht As Hashtable = get_tree_selected_items(frm.TreeView1)

                For Each tn As TreeNode In ht.Values
                    If mydst.Tables("itemspecific").Select("specifications_id=" & tn.Name).Length = 0 Then
                        Dim dr As DataRow = mydst.Tables("itemspecific").Rows.Add()
                        dr("item_master_specifications_id") = get_new_specific_id()
                        dr("item_master_id") = item_id
                        dr("specifications_id") = tn.Name
                        dr("specific_name") = tn.Text
                        dr("status") = "new"
                    End If
                Next

            End If
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub dg_finish_goods_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
    End Sub

    ''' <summary>
    ''' Turns the image picked in frmgetimage into PNG bytes and adds them as a new photo row of the
    ''' current item.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not IsNothing(mydst) Then
            Dim frm As New frmgetimage
            Dim res As DialogResult = frm.ShowDialog

            If res = Windows.Forms.DialogResult.OK Then


                Dim bm As New Bitmap(frm.PictureBox1.BackgroundImage)
                Dim _ImageStream As New MemoryStream
                bm.Save(_ImageStream, System.Drawing.Imaging.ImageFormat.Png)
                Dim photo() As Byte = _ImageStream.GetBuffer

                add_photo(photo, item_id, get_new_photo_id(), 0, "")

                mydst.AcceptChanges()

            End If
        End If
    End Sub
    ''' <summary>
    ''' Appends a photo row marked "new" to mydst's photo table.
    ''' </summary>
    Sub add_photo(ByVal photo() As Byte, ByVal item_master_id As Integer, ByVal photo_id As Integer, ByVal barcode_master_id As Integer, ByVal image_descr As String)
        Dim dr As DataRow = mydst.Tables("photo").Rows.Add()
        dr("photo") = photo
        dr("item_master_id") = item_master_id
        dr("photo_id") = photo_id
        dr("barcode_master_id") = barcode_master_id
        dr("image_descr") = image_descr
        dr("status") = "new"

    End Sub
    ''' <summary>
    ''' Largest photo_id plus one; an empty table gives 1.
    ''' </summary>
    Function get_new_photo_id() As Integer
        Dim max As Integer
        For Each dr As DataRow In mydst.Tables("photo").Rows
            If dr("photo_id") > max Then
                max = dr("photo_id")
            End If
        Next

        Return max + 1
    End Function
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Decodes bytes into an image. A Bitmap read from a stream needs that stream for its whole
    ''' life, so the decoded image is copied into a new Bitmap that stands alone. An empty array
    ''' gives Nothing.
    ''' </summary>
    Function Load_Pic(ByVal b() As Byte) As Drawing.Image

        Try
            If Not IsDBNull(b) Then
                If b.Length > 0 Then
                    Dim _ImageStream As New MemoryStream(b, True)
                    _ImageStream.Write(b, 0, b.Length)
                    Dim bmp As New Bitmap(New Bitmap(_ImageStream))

                    Return bmp
                Else

                    Return Nothing
                End If

            Else
                Return Nothing
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function

    Private Sub dg_item_photo_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the price list editor on mydst for a new entry with factor 1. OK adopts the returned
    ''' dataset; Cancel rejects pending changes.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not IsNothing(mydst) Then
            Dim frm As New frm_add_item_price_list
            frm.txt_factor.Text = 1

            frm.dst_item_dataset = mydst
            frm.item_master_id = item_id
            Dim res As DialogResult = frm.ShowDialog
            If res = Windows.Forms.DialogResult.OK Then
                mydst = frm.dst_item_dataset
                mydst.AcceptChanges()
            Else
                mydst.RejectChanges()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Edits the price row whose item_price_list_id is in the current grid row; On Error Resume
    ''' Next makes a failing line be skipped and the rest run.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next

        If IsNothing(mydst) Then Return
        Dim frm As New frm_add_item_price_list
        frm.dst_item_dataset = mydst
        frm.item_master_id = item_id
        Dim dr As DataRow = mydst.Tables("price_list").Select("item_price_list_id=" & dg_price_list.CurrentRow.Cells("item_price_list_id").Value)(0)
        frm.current_row = dr
        Dim res As DialogResult = frm.ShowDialog
        If res = Windows.Forms.DialogResult.OK Then

            mydst = frm.dst_item_dataset

            mydst.AcceptChanges()
        Else
            mydst.RejectChanges()
        End If

    End Sub

    Private Sub dg_price_list_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dg_price_list.CellValueChanged
        ' A value typed in the table's last (blank) row adds a blank row after it for the next size
        ' (not one ended in the grid's rows of the table a reload replaces, nor a blank one left).
        If dg_price_list.Rows(e.RowIndex).DataBoundItem Is dt_price_list.DefaultView(dt_price_list.DefaultView.Count - 1) AndAlso (dg_price_list(e.ColumnIndex, e.RowIndex).Value & "") <> "" Then dt_price_list.Rows.Add()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

        If IsNothing(dg_price_list.CurrentRow) Then Return
        ' The bound row's DataRow is deleted, and AcceptChanges drops it for good. Since a save
        ' replaces all price rows, that size's prices are gone after the next save. (Mono's grid,
        ' told to remove the row, dropped only its own and wrote the cell being edited into the
        ' next row; so the current cell is let go first.) The blank last row, where the next size
        ' is typed, is not deleted.
        Dim price_row As DataRowView = dg_price_list.CurrentRow.DataBoundItem
        If price_row Is dt_price_list.DefaultView(dt_price_list.DefaultView.Count - 1) Then Return
        dg_price_list.CurrentCell = Nothing
        price_row.Delete()
        dg_price_list.EndEdit()
        dg_price_list.RefreshEdit()
        dt_price_list.AcceptChanges()
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If dg_printers.SelectedRows.Count > 0 Then
            dg_printers.Rows.Remove(dg_printers.SelectedRows(0))
            dg_printers.EndEdit()
            mydst.AcceptChanges()
        End If

    End Sub

    ''' <summary>
    ''' Adds the printer chosen in frm_printers to mydst's printers table as a new row; the first
    ''' selected row of that dialog's grid supplies id and name.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New frm_printers
        Dim res As DialogResult = frm.ShowDialog
        If res = Windows.Forms.DialogResult.OK Then

            Dim dr As DataRow = mydst.Tables("printers").Rows.Add()
            dr("pos_kitchen_printer_id") = frm.DataGridView1.SelectedRows(0).Cells("pos_kitchen_printer_id").Value
            dr("printer_name") = frm.DataGridView1.SelectedRows(0).Cells("pos_kitchen_printer_name").Value
            dr("item_master_id") = item_id
            dr("status") = "new"
            mydst.AcceptChanges()
            dg_printers.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Steps to the previous stored id, or to 1 when there is none, and loads it without clearing
    ''' the form first.
    ''' </summary>
    Private Sub btn_prvious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_prvious.Click
        If IsNumeric(item_id) Then
            item_id = get_prev_item_id(item_id)
        Else
            item_id = 1
        End If
        load_item_master(item_id)
    End Sub

    ''' <summary>
    ''' Returns the largest id below current. MAX over no rows still yields one row holding null,
    ''' which becomes 1. For ids 3, 7 and 9, current 7 gives 3 and current 3 gives 1.
    ''' </summary>
    Function get_prev_item_id(ByVal current As Integer) As Integer
        Try
            Dim cnn As SqlClient.SqlConnection = Get_Connection()
            Dim ds As New DataSet
            Dim strsql As String = "select max(item_master_id) as item_master_id from inv_item_master where item_master_id <  @current "

            Dim cmd As New SqlClient.SqlCommand(strsql, cnn)

            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@current", current)
            Dim dta As New SqlClient.SqlDataAdapter(cmd)
            dta.Fill(ds, "inv_item_master")

            If Not IsNothing(cnn) Then
                If cnn.State = ConnectionState.Open Then
                    System.Data.SqlClient.SqlConnection.ClearAllPools()
                    cnn.Close()
                End If
                cnn.Dispose()
            End If
            cmd.Dispose()

            If Not IsNothing(ds) AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
                Return IsNull(ds.Tables(0).Rows(0)("item_master_id"), 1)
            Else
                Return 1
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function

    ''' <summary>
    ''' Returns the smallest id above current. When none exists, TOP(1) returns no row and the
    ''' result is 1, so from the last item the form wraps to id 1. For ids 3, 7 and 9, current 7
    ''' gives 9 and current 9 gives 1.
    ''' </summary>
    Function get_next_item_id(ByVal current As Integer) As Integer
        Try

            Dim cnn As SqlClient.SqlConnection = Get_Connection()
            Dim ds As New DataSet
            Dim strsql As String = "select top(1) item_master_id from inv_item_master where item_master_id > @current order by item_master_id "


            Dim cmd As New SqlClient.SqlCommand(strsql, cnn)

            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@current", current)

            Dim dta As New SqlClient.SqlDataAdapter(cmd)
            dta.Fill(ds, "inv_item_master")

            If Not IsNothing(cnn) Then
                If cnn.State = ConnectionState.Open Then
                    System.Data.SqlClient.SqlConnection.ClearAllPools()
                    cnn.Close()
                End If
                cnn.Dispose()
            End If
            cmd.Dispose()

            If Not IsNothing(ds) AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then

                Return IsNull(ds.Tables(0).Rows(0)("item_master_id"), 1)
            Else
                Return 1
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function

    Private Sub btn_next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_next.Click
        If IsNumeric(item_id) Then
            item_id = get_next_item_id(item_id)
        Else
            item_id = 1
        End If
        load_item_master(item_id)
    End Sub
    ''' <summary>
    ''' Highest id in inv_item_master, used by the Last button and after a delete.
    ''' </summary>
    Function get_last_item_id() As Integer

        Dim max As Integer
        Try
            Dim cnn As SqlClient.SqlConnection = Get_Connection()
            Dim ds As New DataSet
            Dim cmd As New SqlClient.SqlCommand("select max(item_master_id) as counter from  inv_item_master", cnn)
            cmd.CommandType = CommandType.Text
            Dim dta As New SqlClient.SqlDataAdapter(cmd)
            dta.Fill(ds, "inv_item_master")
            If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
                max = ds.Tables(0).Rows(0)("counter")
            End If

            Return max
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try

    End Function
    Private Sub btn_last_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_last.Click
        item_id = get_last_item_id()
        load_item_master(item_id)
    End Sub

    ''' <summary>
    ''' Loads id 1 directly, without clearing the form's fields first.
    ''' </summary>
    Private Sub btn_first_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_first_record.Click
        item_id = 1
        load_item_master(item_id)
    End Sub

    Private Sub lbl_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Copies the English name into the other-name box only when that box is empty.
    ''' </summary>
    Private Sub txt_item_name_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txt_item_name.LostFocus
        If txt_other_name.Text = "" Then
            txt_other_name.Text = txt_item_name.Text
        End If
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim frm As New frm_imports_items
        frm.ShowDialog()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets every control in pnl_days to the master box's state, which requires the panel to hold
    ''' only CheckBoxes; each day's own handler then recolors it. The master box itself turns green
    ''' when checked.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        For Each chk As CheckBox In Me.pnl_days.Controls

            chk.Checked = CheckBox1.Checked

        Next
        If sender.Checked = True Then
            sender.BackColor = Color.LightGreen
        Else
            sender.BackColor = Me.BackColor
        End If

    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Display_Desktop()
    End Sub

    Private Sub ToolStripButton2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Keyboard_Show()
    End Sub

    ''' <summary>
    ''' Image.FromFile keeps the file open while the image lives. The old image is disposed only
    ''' after the box shows the new one, so the box never holds a disposed image.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_open_foto.Click
        Try
            OpenFileDialog3.FilterIndex = 0
            If OpenFileDialog3.ShowDialog = System.Windows.Forms.DialogResult.OK AndAlso OpenFileDialog3.FileName <> "" Then
                Dim old_image As Image = pic_photo.Image
                pic_photo.Image = Image.FromFile(OpenFileDialog3.FileName)
                If old_image IsNot Nothing Then old_image.Dispose()

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    ''' <summary>
    ''' The same order as the open button: swap first, then dispose the old image.
    ''' </summary>
    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_clear.Click
        Dim old_image As Image = pic_photo.Image
        pic_photo.Image = Nothing
        If old_image IsNot Nothing Then old_image.Dispose()
    End Sub


    ''' <summary>
    ''' Deletes the company_logo rows with the code that the insert uses, then, when the box holds a
    ''' picture, inserts its bytes in the picture's own format. Only SqlException is caught here.
    ''' </summary>
    Sub updatepic(ByVal cmd As SqlClient.SqlCommand)
        Try
            cmd.Parameters.Clear()
            Dim stsql As String = "delete company_logo where company_code=''"
            cmd.CommandText = stsql
            cmd.CommandType = CommandType.Text
            cmd.CommandType = CommandType.Text

            cmd.ExecuteNonQuery()

            If Not IsNothing(pic_photo.Image) Then
                stsql = "insert into company_logo (company_code,logo,logotype) values (@company_code,@logo,'logo')"
                Dim _ImageStream As New MemoryStream
                cmd.CommandText = stsql
                cmd.CommandType = CommandType.Text
                pic_photo.Image.Save(_ImageStream, pic_photo.Image.RawFormat)

                cmd.Parameters.Add("@logo", _ImageStream.ToArray())
                cmd.Parameters.Add("@company_code", "")
                cmd.ExecuteNonQuery()
                _ImageStream.Close()
                _ImageStream.Dispose()
            End If

        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    Private Sub GroupBox3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox3.Enter

    End Sub

    ''' <summary>
    ''' After the category editor closes, frmsplash reloads its groups and this form reloads its
    ''' category list, so new categories can be chosen.
    ''' </summary>
    Private Sub btn_categories_Click(sender As Object, e As EventArgs) Handles btn_categories.Click
        Dim frm As New frm_menu_category
        frm.ShowDialog()
        frmsplash.load_pos_groups(branch_master_id)
        LoadGroups()
    End Sub

    ''' <summary>
    ''' Binds the modifier groups plus a None row with id "0" and selects it; load_item_master maps
    ''' a null modifier group to the same "0".
    ''' </summary>
    Sub Load_Modifires_Grops()
        Try

            Dim strsql As String = "select modifire_group_id, modifire_group_name from pos_modifier_groups;"
            Dim ds As New DataSet
            Dim cmd As New SqlClient.SqlCommand(strsql, Connect)
            Dim dta As New SqlClient.SqlDataAdapter(cmd)

            dta.Fill(ds, "pos_modifier_groups")
            ds.Tables(0).Rows.Add("0", "None")
            cmb_modifires_template.DataSource = ds.Tables(0)
            cmb_modifires_template.DisplayMember = "modifire_group_name"
            cmb_modifires_template.ValueMember = "modifire_group_id"
            cmb_modifires_template.SelectedValue = "0"

            cmd.Dispose()
            dta.Dispose()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    ''' <summary>
    ''' Reloading after the editor closes also resets the selection to the None row.
    ''' </summary>
    Private Sub btn_modofires_Click(sender As Object, e As EventArgs) Handles btn_modofires.Click
        Dim frm As New frm_pos_modifires_groups
        frm.ShowDialog()
        Load_Modifires_Grops()
    End Sub

    ''' <summary>
    ''' load_Combo ends by selecting DBNull, so after the editor closes the combo returns to None.
    ''' </summary>
    Private Sub btn_combo_Click(sender As Object, e As EventArgs) Handles btn_combo.Click
        Dim frm As New frm_combo_header
        frm.ShowDialog()
        load_Combo()
    End Sub


    ''' <summary>
    ''' Counts references to the item in POS bills, bill modifiers and bill ingredients, one result
    ''' set each, and merges them into the first table. Each source with a count above 0 adds a line
    ''' such as "POS Bill  4 Record". When any line exists, the list is shown and True is returned.
    ''' </summary>
    Function CheckUsedItems(ByVal item_master_id As Integer, ByVal show_msg As Boolean) As Boolean

        Try
            Dim mssg As String = Nothing
            Dim cnn = Connect
            Dim strsql As String
            strsql += "select count(*) as counter,'POS Bill' as used from pos_job_order_tran where item_master_id=@item_master_id;"
            strsql += "select count(*) as counter,'Bill Modifires' as used from pos_job_order_modifiers where item_master_id=@item_master_id;"
            strsql += "select count(*) as counter,'Item Ingrediants' as used from pos_job_order_tran_ingrediants where item_master_id=@item_master_id;"


            Dim cmd As New SqlClient.SqlCommand(strsql, cnn)
            cmd.Parameters.Add("@item_master_id", item_master_id)
            Dim dat As New SqlClient.SqlDataAdapter(cmd)
            Dim ds As New DataSet
            dat.Fill(ds)

            For Each dt As DataTable In ds.Tables
                ds.Tables(0).Merge(dt, True)

            Next


            For Each row As DataRow In ds.Tables(0).Rows
                If row("counter") > 0 Then
                    mssg = mssg & row("used") & "  " & row("counter") & " Record" & vbNewLine
                End If
            Next


            If IsNothing(mssg) Then
                Return False
            Else
                MsgBox("Its Already Used :" & vbNewLine & mssg, MsgBoxStyle.OkOnly, MessageBoxIcon.None)

                Return True
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)

        End Try

    End Function

    ''' <summary>
    ''' Refuses to delete an item that CheckUsedItems reports as used. Otherwise, after a Yes, it
    ''' deletes the item row and jumps to the highest remaining id.
    ''' </summary>
    Private Sub btn_delete_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_delete_record.Click
        If CheckUsedItems(item_id, True) = True Then
            MsgBox("this item already used , you can not delete it", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Return
        End If

        If MsgBox("Are you sure want to delete selected item?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = Windows.Forms.DialogResult.Yes Then
            Dim cnn = Connect
            Dim strsql As String = ""
            strsql += "delete from inv_item_master  where item_master_id=@item_master_id;"
            Dim cmd As New SqlClient.SqlCommand(strsql, cnn)
            cmd.Parameters.AddWithValue("@item_master_id", item_id)
            cmd.ExecuteNonQuery()
            btn_last_Click(sender, New System.EventArgs)


            MsgBox("Item Deleted ... ", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End If


    End Sub

    ''' <summary>
    ''' Writes a generated barcode into the row of the first selected cell and accepts it, so the
    ''' next call sees it in dt_price_list and moves past it.
    ''' </summary>
    Private Sub btn_generate_barcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_generate_barcode.Click
        If dg_price_list.SelectedCells.Count > 0 Then
            dg_price_list.Rows(dg_price_list.SelectedCells(0).RowIndex).Cells("barcode").Value = Generate_Barcode()
            dg_price_list.EndEdit()
            dg_price_list.RefreshEdit()
            dt_price_list.AcceptChanges()
        End If
    End Sub

    ''' <summary>
    ''' Reloads Vat_Group_Details through frmsplash before rebinding, since load_tax_group reads
    ''' that shared table.
    ''' </summary>
    Private Sub btn_edit_tax_group_Click(sender As Object, e As EventArgs) Handles btn_edit_tax_group.Click
        Dim frm As New frm_tax_groups
        frm.ShowDialog()
        frmsplash.load_Vat_Group_Details()
        load_tax_group()
    End Sub

    ''' <summary>
    ''' Exports one row per item price. The inner joins keep only items that have a price row and an
    ''' existing category, and the size name is taken from the price row's barcode. The file name
    ''' carries the current time, and frm_export_item_master writes the file.
    ''' </summary>
    Private Sub ToolStripButton3_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Try
            Dim strsql As String = "SELECT        inv_item_master.item_master_id as ItemID, inv_item_master.item_master_en_name as ItemenName, inv_item_master.item_master_ar_name as ItemarName, inv_specifications_master.specifications_en_name as GroupName, " & _
                                    "                         inv_item_price_list.barcode as SizeName, inv_item_price_list.sales_price as SizePrice  ,'' as Status,inv_specifications_master.specifications_id as group_id " & _
                                    "FROM            inv_item_master INNER JOIN inv_item_price_list ON inv_item_master.item_master_id = inv_item_price_list.item_master_id INNER JOIN " & _
                                    "                         inv_specifications_master ON inv_item_master.group_id = inv_specifications_master.specifications_id  "

            Dim open As New SaveFileDialog
            open.Filter = "All Excel Files|*.xls;"
            open.FileName = "Tablewise Exported Menu " & Format(Now, "dd MMM yyyy HH mm ss")
            If open.ShowDialog = Windows.Forms.DialogResult.OK Then

                Dim cmd As New SqlClient.SqlCommand(strsql, Connect)

                Dim dta As New DataTable("Sheet1")

                dta.Load(cmd.ExecuteReader)

                Dim [imports] As New frm_export_item_master
                [imports].ProcessMode = frm_export_item_master.Process_Mode.Export
                [imports].dst_items = dta
                [imports].filepath = open.FileName
                Dim res As DialogResult = [imports].ShowDialog
                If res = Windows.Forms.DialogResult.OK Then
                    MsgBox("Export process completed successfully ", MsgBoxStyle.OkOnly, MessageBoxIcon.None)

                End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)

        End Try
    End Sub

    ''' <summary>
    ''' Checked days turn light green and unchecked ones take the form's color; the other day
    ''' handlers below do the same.
    ''' </summary>
    Private Sub chk_Saturday_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Saturday.CheckedChanged

        If sender.Checked = True Then
            sender.BackColor = Color.LightGreen
        Else
            sender.BackColor = Me.BackColor
        End If

    End Sub

    Private Sub chk_sunday_CheckedChanged(sender As Object, e As EventArgs) Handles chk_sunday.CheckedChanged

        If sender.Checked = True Then
            sender.BackColor = Color.LightGreen
        Else
            sender.BackColor = Me.BackColor
        End If

    End Sub
    Private Sub chk_Thursday_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Thursday.CheckedChanged

        If sender.Checked = True Then
            sender.BackColor = Color.LightGreen
        Else
            sender.BackColor = Me.BackColor
        End If

    End Sub

    Private Sub chk_monday_CheckedChanged(sender As Object, e As EventArgs) Handles chk_monday.CheckedChanged

        If sender.Checked = True Then
            sender.BackColor = Color.LightGreen
        Else
            sender.BackColor = Me.BackColor
        End If

    End Sub

    Private Sub chk_Friday_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Friday.CheckedChanged

        If sender.Checked = True Then
            sender.BackColor = Color.LightGreen
        Else
            sender.BackColor = Me.BackColor
        End If

    End Sub
    Private Sub chk_Tuesday_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Tuesday.CheckedChanged

        If sender.Checked = True Then
            sender.BackColor = Color.LightGreen
        Else
            sender.BackColor = Me.BackColor
        End If

    End Sub

    Private Sub chk_Wednesday_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Wednesday.CheckedChanged

        If sender.Checked = True Then
            sender.BackColor = Color.LightGreen
        Else
            sender.BackColor = Me.BackColor
        End If

    End Sub
End Class
