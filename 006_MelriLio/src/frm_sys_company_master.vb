' Maintains one company record and its branch list on a WinForms form, reading and writing SQL
' Server through the shared Connect connection. Loading fills dst_company with the company row and
' a branches table, copies the row into the text boxes and binds the branch grid to the second
' table. Saving works inside one transaction: it inserts or updates the company row with id 1,
' deletes every sys_branch_master row, re-saves each grid row through cls_system_address, then
' commits and reloads. Grid rows whose id equals the global branch_master_id cannot be removed or
' renumbered, and the data methods show failures in a message box instead of passing them to
' callers.
Imports System.ComponentModel
Imports System.Data.SqlClient

Public Class frm_sys_company_master
    Dim id As String
    ''' <summary>
    ''' Id of the company being shown; Clear_form sets it to 0 and the find handlers set it from the
    ''' chosen row. delete_addresses and both duplicate checks read it, and a save sets it to 1.
    ''' </summary>
    Public company_master_id As Integer
    ''' <summary>
    ''' Holds the tables from the last load; the branch grid is bound to it, so each load replaces
    ''' both the data and the grid's source.
    ''' </summary>
    Dim dst_company As DataSet
    ''' <summary>
    ''' Begun in update_sys_company_master; delete_addresses and update_addresses roll it back on
    ''' failure, so it must be open before either is called.
    ''' </summary>
    Dim myTrans As SqlTransaction
    ''' <summary>
    ''' Runs the stored procedure and binds its rows to the business-type combo, showing the Arabic
    ''' or English name by Selected_Language and keeping sys_bussiness_id as the value. The form
    ''' calls it before loading a company, so the saved sys_bussiness_id can select an item.
    ''' </summary>
    Public Function load_sys_bussiness_master()
        Try

            Dim sql As String
            sql = "load_sys_bussiness_master"
            Dim cmd As SqlCommand = New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure

            Dim da = New SqlDataAdapter(cmd)
            Dim ds As DataSet = New DataSet
            da.Fill(ds, "load_sys_bussiness_master")

            cmb_bussiness_type.DataSource = ds.Tables("load_sys_bussiness_master")
            If Selected_Language = "arabic" Then
                cmb_bussiness_type.DisplayMember = "sys_bussiness_ar_name"
            Else
                cmb_bussiness_type.DisplayMember = "sys_bussiness_en_name"
            End If
            cmb_bussiness_type.ValueMember = "sys_bussiness_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function
    Property Company_address As String = "0"
    ''' <summary>
    ''' Fills a new dst_company with two tables: the company row (table 0,
    ''' "load_sys_company_master") and every branch, then copies the company fields into the
    ''' controls and binds the grid to the branches table. When no row matches, as with id 0 from
    ''' Clear_form, the controls keep their current values.
    ''' </summary>
    Sub load_sys_company_master(ByVal company_master_id As Integer)
        Try
            dst_company = New DataSet

            Company_address = "0"
            Dim sql As String
            sql = "select * from sys_company_master where company_master_id=@company_master_id;"
            Dim cmd As SqlCommand = New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@company_master_id", company_master_id)
            Dim da = New SqlDataAdapter(cmd)
            da.Fill(dst_company, "load_sys_company_master")

            ' For each branch, two correlated subqueries pick one phone and one address_id from
            ' addresses linked through sys_address_object with type 5. objectid is compared with
            ' the branch id as varchar(50), and top(1) takes a single row when several match.
            sql = "select sys_branch_master.branch_master_id , sys_branch_master.branch_master_en_name," _
                & "(select top(1) phone from sys_address_master where " _
                & "address_id in (select address_id " _
                                & "from sys_address_object " _
                                & "where sys_address_object.objectid = CONVERT(varchar(50), sys_branch_master.branch_master_id) and sys_address_object.address_type_id = 5 ) ) as phone " _
                & ",(select top(1) address_id from sys_address_master where " _
                & "address_id in (select address_id " _
                                & "from sys_address_object " _
                                & "where sys_address_object.objectid = CONVERT(varchar(50), sys_branch_master.branch_master_id) and sys_address_object.address_type_id = 5 ) ) as address_id " _
                & " from sys_branch_master "
            cmd = New SqlCommand(sql, Connect)
            Dim da1 = New SqlDataAdapter(cmd)
            da1.Fill(dst_company, "branches")

            If dst_company.Tables(0).Rows.Count > 0 Then
                txt_Company_name.Text = IsNull(dst_company.Tables(0).Rows(0).Item("company_master_en_name"), "")
                txt_other_name.Text = IsNull(dst_company.Tables(0).Rows(0).Item("company_master_ar_name"), "")
                txt_cr_no.Text = IsNull(dst_company.Tables(0).Rows(0).Item("cr_no"), "")
                cmb_bussiness_type.SelectedValue = IsNull(dst_company.Tables(0).Rows(0).Item("sys_bussiness_id"), 0)
                chk_active.Checked = IsNull(dst_company.Tables(0).Rows(0).Item("active"), 0)
                txt_vat_trn.Text = IsNull(dst_company.Tables(0).Rows(0).Item("vat_trn"), 0)
                chk_print_qr.Checked = IsNull(dst_company.Tables(0).Rows(0).Item("ksa_qr"), 0)
                txt_header1.Text = IsNull(dst_company.Tables("load_sys_company_master").Rows(0).Item("header1"), "")
                txt_header2.Text = IsNull(dst_company.Tables("load_sys_company_master").Rows(0).Item("header2"), "")
                txt_header3.Text = IsNull(dst_company.Tables("load_sys_company_master").Rows(0).Item("header3"), "")
                txt_footer1.Text = IsNull(dst_company.Tables("load_sys_company_master").Rows(0).Item("footer1"), "")
                txt_footer2.Text = IsNull(dst_company.Tables("load_sys_company_master").Rows(0).Item("footer2"), "")

            End If

            dg_branches.DataSource = dst_company
            dg_branches.DataMember = "branches"
            ' The id cell is locked and greyed, and the address_id column is hidden, but it stays
            ' in the bound table.
            dg_branches.Columns("branch_master_id").ReadOnly = True
            dg_branches.Columns("branch_master_id").DefaultCellStyle.BackColor = Color.LightGray

            dg_branches.Columns("address_id").Visible = False


        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Connect must already be open, because BeginTransaction runs before the Try. The command is
    ''' bound to the transaction, so the company write, the branch delete and each Update_branch
    ''' call share the one commit.
    ''' </summary>
    Sub update_sys_company_master()

        Dim cmd As SqlCommand = Connect.CreateCommand
        cmd.CommandType = CommandType.StoredProcedure
        myTrans = Connect.BeginTransaction()

        cmd.Connection = Connect
        cmd.Transaction = myTrans
        Dim sql As String
        Try

            ' One batch counts rows with the given id, inserts when there are none and updates
            ' (stamping modifiy_date) when one exists. The id parameter is fixed at 1, so the
            ' batch always targets company 1: the first save inserts it, and later saves update
            ' it.
            sql = "declare @check int ;"
            sql = sql & "set @check = (select count(company_master_id) from sys_company_master where company_master_id=@company_master_id);"
            sql = sql & "if @check = 0    begin "
            sql = sql & " insert into sys_company_master (company_master_en_name,company_master_ar_name,cr_no,sys_bussiness_id,active,vat_trn,ksa_qr,header1,header2,header3,footer1,footer2) values ( @company_master_en_name,@company_master_ar_name,@cr_no,@sys_bussiness_id,@active,@vat_trn,@ksa_qr,@header1,@header2,@header3,@footer1,@footer2);"
            sql = sql & "set @company_master_id = (SELECT SCOPE_IDENTITY()) "
            sql = sql & " end "
            sql = sql & "if @check > 0  begin "
            sql = sql & " update sys_company_master set company_master_en_name=@company_master_en_name,company_master_ar_name=@company_master_ar_name,cr_no=@cr_no,sys_bussiness_id=@sys_bussiness_id,active=@active ,modifiy_date=(getdate()),vat_trn=@vat_trn,ksa_qr=@ksa_qr ,header1=@header1,header2=@header2,header3=@header3,footer1=@footer1,footer2=@footer2  where company_master_id=@company_master_id; "
            sql = sql & " end "
            cmd.CommandText = sql
            cmd.CommandType = CommandType.Text
            ' Declared InputOutput so the batch can write SCOPE_IDENTITY back after an insert. The
            ' value is not read here; company_master_id is set to 1 instead.
            cmd.Parameters.Add("@company_master_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@company_master_id").Value = 1
            cmd.Parameters.Add("@company_master_en_name", txt_Company_name.Text)
            cmd.Parameters.Add("@company_master_ar_name", txt_other_name.Text)
            cmd.Parameters.Add("@active", chk_active.Checked)
            cmd.Parameters.Add("@cr_no", txt_cr_no.Text)
            cmd.Parameters.Add("@sys_bussiness_id", cmb_bussiness_type.SelectedValue)
            cmd.Parameters.Add("@vat_trn", txt_vat_trn.Text)
            cmd.Parameters.Add("@ksa_qr", chk_print_qr.Checked)
            cmd.Parameters.Add("@header1", txt_header1.Text)
            cmd.Parameters.Add("@header2", txt_header2.Text)
            cmd.Parameters.Add("@header3", txt_header3.Text)
            cmd.Parameters.Add("@footer1", txt_footer1.Text)
            cmd.Parameters.Add("@footer2", txt_footer2.Text)
            cmd.ExecuteNonQuery()
            company_master_id = 1

            Dim saddress As cls_system_address = New cls_system_address
            ' Every branch row is removed before the grid rows are written back. The saved list is
            ' therefore exactly the grid's current rows, and rows deleted through Button4
            ' disappear from the database here.
            sql = "delete from sys_branch_master ;"

            ' The company parameters must be cleared before the command is reused, or the delete
            ' would carry them along.
            cmd.Parameters.Clear()
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            ' A branch row whose save throws ends the save, and nothing is committed.
            For Each rs As DataGridViewRow In dg_branches.Rows
                Try

                    ' Rows whose id cell reads as empty are skipped, such as the grid's blank
                    ' new-row line. The English name is passed for both name arguments and 1 as
                    ' the company.
                    If IsNull(rs.Cells("branch_master_id").Value, "").ToString.Length > 0 Then
                        saddress.Update_branch(cmd, IsNull(rs.Cells("branch_master_id").Value, 0), 1, IsNull(rs.Cells("branch_master_en_name").Value, ""), IsNull(rs.Cells("branch_master_en_name").Value, ""))
                    End If
                Catch ex As Exception
                    Throw
                End Try
            Next
            myTrans.Commit()
            saddress = Nothing

            ' The reload after commit rebinds the grid to fresh data, which drops rows deleted in
            ' the dataset.
            load_sys_company_master(company_master_id)
            My.Forms.frmsplash.load_sys_addresses()

            MsgBox("item updated successfully", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Return

        Catch ex As Exception
            ' Disposing an uncommitted SqlTransaction rolls it back, so nothing from this save
            ' stays in the database. The Finally disposes it again.
            Try
                myTrans.Dispose()
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Catch exSql As SqlException
                If myTrans.Connection IsNot Nothing Then
                    Console.WriteLine("An exception Of type " + exSql.GetType().ToString() + " was encountered While attempting To roll back the transaction.")
                End If
            End Try

            Console.WriteLine("An exception Of type " + ex.GetType().ToString() + "was encountered While inserting the data.")
            Console.WriteLine("Neither record was written To database.")
        Finally
            myTrans.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reuses the caller's command and transaction and clears its parameters first. The caller must
    ''' have set CommandType to StoredProcedure for the procedure name to run. Address type 4 is
    ''' paired with the current company_master_id.
    ''' </summary>
    Sub delete_addresses(ByVal cmd As SqlCommand)
        Try

            cmd.Parameters.Clear()
            cmd.CommandText = "delete_sys_address_object"
            cmd.Parameters.Add("@address_type_id", 4)
            cmd.Parameters.Add("@object_id", company_master_id)
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            myTrans.Rollback()
        End Try
    End Sub

    ''' <summary>
    ''' Writes one address row of type 4 for the given company through update_sys_address_master. A
    ''' status of exactly "New" sends address_id 0; any other status sends the row's own address_id.
    ''' Every column listed must exist in dr. On failure the shared transaction is rolled back
    ''' before the message is shown.
    ''' </summary>
    Function update_addresses(ByVal cmd As SqlCommand, ByVal company_master_id As Integer, ByVal dr As DataRow) As Boolean

        Try

            cmd.Parameters.Clear()
            cmd.CommandText = "update_sys_address_master"
            If dr("status") = "New" Then
                cmd.Parameters.Add("@address_id", 0)
            Else
                cmd.Parameters.Add("@address_id", dr("address_id"))
            End If
            cmd.Parameters.Add("@objectid", company_master_id)
            cmd.Parameters.Add("@address_type_id", 4)
            cmd.Parameters.Add("@country_id", dr("country_id"))
            cmd.Parameters.Add("@city_id", dr("city_id"))
            cmd.Parameters.Add("@area_id", dr("area_id"))
            cmd.Parameters.Add("@block", dr("block"))
            cmd.Parameters.Add("@road", dr("road"))
            cmd.Parameters.Add("@building", dr("building"))
            cmd.Parameters.Add("@flat", dr("flat"))
            cmd.Parameters.Add("@fax", dr("fax"))

            cmd.Parameters.Add("@mobile", dr("mobile"))
            cmd.Parameters.Add("@phone", dr("phone"))
            cmd.Parameters.Add("@email", dr("email"))
            cmd.Parameters.Add("@website", dr("website"))
            cmd.Parameters.Add("@other", dr("other"))

            cmd.ExecuteNonQuery()

        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)


        End Try
    End Function

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click

        Call Keyboard_Show()

    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        Call Display_Desktop()
    End Sub

    ''' <summary>
    ''' The DesignMode guard keeps the database calls out of the designer. Clear_form loads id 0
    ''' first, the business list is then bound, and finally company 1 is loaded.
    ''' </summary>
    Private Sub frm_sys_company_master_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        company_master_id = 1
        If (Me.DesignMode = True) Then Exit Sub
        Me.Clear_form()
        Call load_sys_bussiness_master()
        Call load_sys_company_master(1)
    End Sub

    ''' <summary>
    ''' Blanks only the name, other-name and CR fields and checks Active; headers, footers, VAT and
    ''' QR keep their values. It then reloads with id 0, which still rebinds the branch grid.
    ''' </summary>
    Sub Clear_form()
        company_master_id = 0
        txt_Company_name.Text = ""
        txt_other_name.Text = ""
        chk_active.Checked = True
        txt_cr_no.Text = ""

        Call load_sys_company_master(0)

    End Sub

    ''' <summary>
    ''' A save needs an English name and a selected business type. Either gap stops it with a
    ''' message before any database work starts.
    ''' </summary>
    Private Sub btn_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_save.Click
        If txt_Company_name.Text = "" Then
            MsgBox("Please,enter company english name !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Exit Sub
        End If

        If IsNothing(cmb_bussiness_type.SelectedValue) Then
            MsgBox("Please,Select bussiness type !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            cmb_bussiness_type.Focus()
            Exit Sub
        End If
        Call update_sys_company_master()

    End Sub

    ''' <summary>
    ''' Calls check_sys_company_master with checktype "doublicatename" and reads the en_name and
    ''' ar_name counts from the first result row. The English name is tested first. It returns True
    ''' and focuses the clashing box when a count is above 0. When an error is caught, the function
    ''' ends without a Return, so the result is False.
    ''' </summary>
    Function check_doublicate_name() As Boolean
        Try

            Dim sql As String
            sql = "check_sys_company_master"
            Dim cmd As SqlCommand = New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@company_master_id", company_master_id)

            cmd.Parameters.Add("@company_master_en_name", txt_Company_name.Text)
            cmd.Parameters.Add("@company_master_ar_name", txt_other_name.Text)
            cmd.Parameters.Add("@checktype", "doublicatename")
            cmd.Parameters.Add("@cr_no", txt_cr_no.Text)


            Dim dr = New SqlDataAdapter(cmd)
            Dim ds As DataSet = New DataSet
            dr.Fill(ds, "check_sys_company_master")

            If ds.Tables(0).Rows.Count > 0 Then
                If ds.Tables(0).Rows(0)("en_name") > 0 Then
                    MsgBox("This name " & txt_Company_name.Text & " Is already exist.", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    txt_Company_name.Focus()
                    Return True
                End If
                If ds.Tables(0).Rows(0)("ar_name") > 0 Then
                    MsgBox("This name  " & txt_other_name.Text & " Is already exist.", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    txt_other_name.Focus()
                    Return True
                End If
            End If
            Return False

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function

    ''' <summary>
    ''' Calls the same procedure with checktype "doublicatecr_no" and treats a doublicatecr_no count
    ''' above 0 as a clash. As above, an exception falls through to False.
    ''' </summary>
    Function check_doublicate_cr_no() As Boolean
        Try

            Dim sql As String
            sql = "check_sys_company_master"
            Dim cmd As SqlCommand = New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@company_master_id", company_master_id)

            cmd.Parameters.Add("@company_master_en_name", txt_Company_name.Text)
            cmd.Parameters.Add("@company_master_ar_name", txt_other_name.Text)
            cmd.Parameters.Add("@checktype", "doublicatecr_no")
            cmd.Parameters.Add("@cr_no", txt_cr_no.Text)


            Dim dr = New SqlDataAdapter(cmd)
            Dim ds As DataSet = New DataSet
            dr.Fill(ds, "check_sys_company_master")

            If ds.Tables(0).Rows.Count > 0 Then
                If ds.Tables(0).Rows(0)("doublicatecr_no") > 0 Then
                    MsgBox("This CR No. " & txt_cr_no.Text & " already used !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    txt_cr_no.Focus()
                    Return True
                End If
            End If
            Return False

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function

    Sub delete_sys_company_master(ByVal company_master_id As Integer)

    End Sub


    Private Sub btn_delete_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' When the Arabic name is left empty, leaving the English name box copies its text into it.
    ''' </summary>
    Private Sub txt_area_name_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_Company_name.Validating
        If txt_other_name.Text = "" Then
            txt_other_name.Text = txt_Company_name.Text
        End If
    End Sub
    ''' <summary>
    ''' pop_find receives the select list, the table and display captions written as
    ''' "column:Caption". On OK the form is cleared before loading, because a load fills the
    ''' controls only when a row is found.
    ''' </summary>
    Private Sub btn_find_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim p As New pop_find

        p.Find("select company_master_id,company_master_en_name,company_master_ar_name,cr_no", _
               "sys_company_master", "", "", 0, New String() {"company_master_id:ID", "company_master_en_name:Company Name", "company_master_ar_name:Arabic Name"})
        If p.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Call Clear_form()
            company_master_id = p.DataGridRow.Cells("company_master_id").Value
            Call load_sys_company_master(company_master_id)
        End If
    End Sub
    ''' <summary>
    ''' Keeps at most the first two characters of the number's decimal text, for example 347 gives
    ''' "34", so 34, while 7 stays 7.
    ''' </summary>
    Function get_value(ByVal vl As Integer) As Integer
        If vl.ToString.Length > 1 Then
            Return CInt(vl.ToString.Substring(0, 2))
        Else
            Return vl
        End If
    End Function
    ''' <summary>
    ''' Builds a short id from the clock. For millisecond 345 and minute 12: get_value(347) is 34,
    ''' giving "34". Then 12 * 345 = 4140, get_value gives 41, plus 5 is 46, so the result is
    ''' "3446". The second part can reach 104, so the result is four or five characters.
    ''' </summary>
    Function get_new_address_id() As String
        Return Format(get_value(Now.Millisecond + 2), "00") & Format(get_value(Now.Minute * Now.Millisecond) + 5, "00")
    End Function
    ''' <summary>
    ''' Opens the address dialog with its lists loaded and type 4 preselected. On OK it appends a
    ''' row to dst_company's "address" table; the values must follow that table's column order,
    ''' ending with the generated id, five zeros and status "new".
    ''' </summary>
    Private Sub btn_sub_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim p As New frm_sys_address_master
        p.load_address_type()
        p.load_country_master()
        p.load_cities_master()
        p.load_area_master()
        p.cmb_type.SelectedValue = 4
        If p.ShowDialog = Windows.Forms.DialogResult.OK Then
            dst_company.Tables("address").Rows.Add("", p.cmb_country.Text, p.cmb_city.Text,
          "", p.cmb_area.Text, "", p.txt_block.Text, p.txt_road.Text, p.txt_building.Text,
          p.txt_flat.Text, p.txt_fax.Text, p.txt_mobile.Text, p.txt_phone.Text, p.txt_email.Text,
          p.txt_website.Text, p.txt_other.Text, p.cmb_country.SelectedValue, p.cmb_city.SelectedValue,
          p.cmb_area.SelectedValue, p.object_id, p.cmb_type.SelectedValue, get_new_address_id, 0, 0, 0, 0, 0, "new")
            ' AcceptChanges marks every row in dst_company unchanged, including the branches
            ' table, and removes any branch rows already deleted there.
            dst_company.AcceptChanges()
        End If

    End Sub

    ''' <summary>
    ''' Ctrl+B opens a new frm_excut window, without blocking, on every press.
    ''' </summary>
    Private Sub frm_sys_company_master_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.Control = True AndAlso e.KeyCode = Keys.B Then
            Dim exc As New frm_excut
            exc.Show()

        End If
    End Sub

    Private Sub ToolStripButton5_Click_1(sender As Object, e As EventArgs)
        Dim p As New pop_find

        p.Find("select company_master_id,company_master_en_name,company_master_ar_name,cr_no",
               "sys_company_master", "", "", 0, New String() {"company_master_id:ID", "company_master_en_name:Company Name", "company_master_ar_name:Arabic Name"})
        If p.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Call Clear_form()
            company_master_id = p.DataGridRow.Cells("company_master_id").Value
            Call load_sys_company_master(company_master_id)
        End If
    End Sub

    Private Sub btn_close_Click(sender As Object, e As EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Marks the selected branch deleted only in dst_company; the database changes at the next
    ''' save. The branch whose id equals branch_master_id is refused. The comparison is made on the
    ''' cell's Object value.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try


            If Not IsNothing(dg_branches.CurrentCell) Then
                'check branch id

                If dg_branches.Rows(dg_branches.CurrentCell.RowIndex).Cells("branch_master_id").Value = branch_master_id Then
                    MsgBox("can not remove selected branch, its already used in current pos!", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    Exit Sub
                End If
                ' The bound row's DataRow is deleted: Mono's grid, told to remove the row, drops only
                ' its own. The current cell is let go first: Mono keeps a deleted row's cell as the
                ' current one when the new-branch row follows it, and the reload after Save fails.
                Dim branch_row = dg_branches.Rows(dg_branches.CurrentCell.RowIndex).DataBoundItem
                dg_branches.CurrentCell = Nothing
                branch_row.Delete()
                dg_branches.EndEdit()
                dg_branches.Update()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    ''' <summary>
    ''' When the id cell of the row holding branch_master_id is edited, the typed text is replaced
    ''' with the existing id. ParsingApplied is set so the grid accepts that value instead of
    ''' parsing the text.
    ''' </summary>
    Private Sub dg_branches_CellParsing(sender As Object, e As DataGridViewCellParsingEventArgs) Handles dg_branches.CellParsing
        Try
            If Not IsNothing(dg_branches.CurrentCell) Then
                If e.ColumnIndex = dg_branches.Columns("branch_master_id").Index Then
                    Dim dr = dg_branches.Rows(e.RowIndex)
                    If dr.Cells("branch_master_id").Value = branch_master_id Then
                        e.Value = dr.Cells("branch_master_id").Value
                        MsgBox("can change branch id , its already used in current pos!", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                        e.ParsingApplied = True
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    Private Sub txt_header1_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub txt_header3_TextChanged(sender As Object, e As EventArgs) Handles txt_header3.TextChanged

    End Sub

    Private Sub txt_footer2_TextChanged(sender As Object, e As EventArgs) Handles txt_footer2.TextChanged

    End Sub

    Private Sub lbl_header3_Click(sender As Object, e As EventArgs) Handles lbl_header3.Click

    End Sub

    Private Sub lbl_footer2_Click(sender As Object, e As EventArgs) Handles lbl_footer2.Click

    End Sub
End Class
