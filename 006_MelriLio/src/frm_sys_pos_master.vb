' Edits the settings of a POS, one row of sys_pos_master, against SQL Server. Choosing a company
' loads its branches. Choosing a branch loads that branch's POS rows into DataGridView1 and its
' inventories into cmb_inventory. Clicking a POS row fills the edit controls, rebuilds
' dg_functions from pos_function_master, marks the functions assigned to that POS, and copies
' stored parameter values into the controls of grb_parameter whose Tag is a numeric parameter id.
' Saving writes the POS row, its function list and the shared function styles in one transaction
' on Connect, then rewrites each tagged parameter on a separate connection. Loaded stays False
' until the Load handler has run its loaders, and the row-click, toggle-click and toggle-paint
' handlers do nothing before then.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Management
Imports System.IO
Public Class frm_sys_pos_master
    Inherits myform
    ''' <summary>
    ''' Holds the one table that dg_functions is bound to. Load_function_Master replaces it on each
    ''' call, so edits still in the grid are lost when another POS is clicked. The save reads the
    ''' grid's cells, not this DataSet's changes.
    ''' </summary>
    Dim dst_functions As New DataSet
    ''' <summary>
    ''' Local transaction opened on Connect by update_sys_pos_master. While it is open, SqlClient
    ''' rejects any command on Connect that does not carry it, so nothing else may use Connect
    ''' during a save.
    ''' </summary>
    Dim postrans As SqlClient.SqlTransaction

    ''' <summary>
    ''' Marks which function rows belong to POS posid: each row's Visible is first cleared, then set
    ''' when pos_functions has a row with its function_id. It must follow Load_function_Master,
    ''' since it only flags rows already in the grid, and ExecuteReader needs Connect to be open.
    ''' </summary>
    Public Sub Set_Functions(ByVal posid As String)
        Try


            Dim qr As String = "select * from pos_functions where pos_id=@pos_id;"

            Dim cmd As New SqlClient.SqlCommand(qr, Connect)
            cmd.Parameters.Add("@pos_id", posid)
            ' The (name, value) overload of Parameters.Add infers the SQL type from the value,
            ' here a String.
            Dim dtb As New DataTable()
            dtb.Load(cmd.ExecuteReader())
            For Each r As DataGridViewRow In dg_functions.Rows
                r.Cells("Visible").Value = False
                ' The filter is built from the id as text, e.g. function_id 7 gives
                ' "function_id=7"; any match, not a count, sets the flag.
                If (dtb.Select("function_id=" + CStr(r.Cells("function_id").Value)).Length > 0) Then
                    r.Cells("Visible").Value = True
                End If
            Next

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads every function from pos_function_master into a new DataSet and rebinds dg_functions,
    ''' which raises DataBindingComplete, where the grid's columns are set up. The adapter opens and
    ''' closes Connect itself if it finds it closed.
    ''' </summary>
    Public Sub Load_function_Master()
        Try
            dst_functions = New DataSet
            Dim Con = Connect


            ' convert(bit,0) adds a Visible column that starts False for every function;
            ' Set_Functions turns on the ones this POS uses, and the save reads it to rebuild
            ' pos_functions.
            Dim qr As String = "select convert(bit,0) as Visible,* from pos_function_master;"

            Dim cmd As New SqlClient.SqlCommand(qr, Con)
            cmd.CommandType = CommandType.Text

            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dst_functions, "pos_function_master")


            dg_functions.DataSource = dst_functions
            dg_functions.DataMember = "pos_function_master"
            cmd.Dispose()
            da.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try

    End Sub
    Private Sub dg_functions_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dg_functions.DataBindingComplete
        ' Mono's grid makes its columns again from the data source when its handle is made (the tab's
        ' first showing), without the settings below; so they are set each time the grid is bound (its
        ' first binding, to the DataSet before DataMember is set, has none of these columns).
        Try
            ' Without this return, the first binding would throw at Columns("function_id") and the
            ' catch would show a message box.
            If dg_functions.DataMember = "" Then Exit Sub
            dg_functions.Columns("function_id").Visible = False
            ' Every column starts hidden, read-only and grey. The lines below open only Visible,
            ' the two names and sort for editing, and show short_cut_key and img read-only, so
            ' those two change only through the double-click dialogs or Button4.
            For Each c As DataGridViewColumn In dg_functions.Columns
                c.ReadOnly = True
                c.Visible = False
                c.DefaultCellStyle.BackColor = Color.LightGray
            Next
            ' Visible is editable, but its clicks are toggled by DataGridView2_CellClick and it is
            ' drawn as an on/off picture by the CellPainting handler.
            dg_functions.Columns("Visible").ReadOnly = False
            dg_functions.Columns("Visible").Width = 50
            dg_functions.Columns("Visible").Visible = True


            dg_functions.Columns("function_en_name").Visible = True
            dg_functions.Columns("function_ar_name").Visible = True
            dg_functions.Columns("function_ar_name").ReadOnly = False
            dg_functions.Columns("function_en_name").ReadOnly = False
            dg_functions.Columns("function_en_name").DefaultCellStyle.BackColor = Color.White
            dg_functions.Columns("function_ar_name").DefaultCellStyle.BackColor = Color.White

            dg_functions.Columns("short_cut_key").Visible = True

            ' Mono's grid makes no column for a byte[] field; the picture column is added by name.
            If Not dg_functions.Columns.Contains("img") Then dg_functions.Columns.Add(New DataGridViewImageColumn With {.Name = "img", .DataPropertyName = "img"})
            dg_functions.Columns("img").Visible = True
            ' The save writes sort only for functions whose Visible is checked.
            dg_functions.Columns("sort").Visible = True
            dg_functions.Columns("sort").ReadOnly = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try

    End Sub
    ''' <summary>
    ''' Binds the order mode combo to the first table of dst_job_order_mode_list, which this method
    ''' reads but does not fill. Arabic names are used only when Selected_Language equals "arabic"
    ''' exactly, in lower case.
    ''' </summary>
    Public Sub load_pos_job_order_mode()
        Try

            cmb_order_mode.DataSource = dst_job_order_mode_list.Tables(0)
            If Selected_Language = "arabic" Then
                cmb_order_mode.DisplayMember = "job_order_mode_ar_name"
            Else
                cmb_order_mode.DisplayMember = "job_order_mode_en_name"
            End If

            cmb_order_mode.ValueMember = "job_order_mode_id"

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Lists call-centre devices and appends a "None" row with id 0, so a POS without a device
    ''' still has a value the combo can show. AcceptChanges leaves that row unchanged rather than
    ''' added.
    ''' </summary>
    Public Sub load_call_enter_devices()
        Try

            Dim dst_devices As New DataSet
            Dim qr As String
            qr = "select  * from sys_call_centre_devices"
            Dim cmd As New SqlClient.SqlCommand(qr, Connect)
            cmd.CommandType = CommandType.Text
            Dim d_adapter As New SqlClient.SqlDataAdapter(cmd)
            d_adapter.Fill(dst_devices, "sys_call_centre_devices")
            Dim dr As DataRow = dst_devices.Tables(0).Rows.Add()
            dr("call_centre_device_id") = "0"
            dr("device_name") = "None"
            dst_devices.AcceptChanges()

            cmb_call_center.DataSource = dst_devices.Tables("sys_call_centre_devices")
            If Selected_Language = "arabic" Then
                cmb_call_center.DisplayMember = "device_name"
            Else
                cmb_call_center.DisplayMember = "device_name"

            End If
            cmb_call_center.ValueMember = "call_centre_device_id"
            If dst_devices.Tables.Count > 0 Then
                If dst_devices.Tables(0).Rows.Count > 0 Then
                    ' The None row was just added, so the count check always passes. Index 0 is
                    ' the first device from the query, or None only when the query returned no
                    ' devices.
                    cmb_call_center.SelectedIndex = 0
                End If
            End If


        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Also handles ValueMemberChanged. While DataSource is set and ValueMember is still empty,
    ''' SelectedValue is the row object, which IsNumeric rejects, so branches load once ValueMember
    ''' makes SelectedValue an id.
    ''' </summary>
    Private Sub cmb_company_master_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_company_master.SelectedValueChanged, cmb_company_master.ValueMemberChanged
        If IsNumeric(cmb_company_master.SelectedValue) Then

            load_sys_company_branches_list(cmb_company_master.SelectedValue)

        End If
    End Sub
    ''' <summary>
    ''' Lists the company's branches and selects the first, which raises
    ''' cmb_branch_master_SelectedValueChanged and so reloads the POS list and inventories. With no
    ''' branches the combo is left empty, and DataGridView1 keeps the previous branch's rows.
    ''' </summary>
    Public Sub load_sys_company_branches_list(ByVal company_master_id As Integer)
        Try

            Dim load_sys_branch_master As New DataSet
            ' company_master_id is an Integer and never NULL, so isnull always yields the
            ' parameter and the query filters on the given company only.
            Dim qr = "select branch_master_id,company_master_id,branch_master_en_name,branch_master_ar_name  from sys_branch_master where   company_master_id=isnull(@company_master_id,company_master_id) ;"

            Dim cmd As New SqlClient.SqlCommand(qr, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@company_master_id", company_master_id)
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(load_sys_branch_master, "load_sys_branch_master")

            cmb_branch_master.DataSource = load_sys_branch_master.Tables("load_sys_branch_master")

            If Selected_Language = "arabic" Then
                cmb_branch_master.DisplayMember = "branch_master_ar_name"
            Else
                cmb_branch_master.DisplayMember = "branch_master_en_name"

            End If
            cmb_branch_master.ValueMember = "branch_master_id"


            If load_sys_branch_master.Tables.Count > 0 Then
                If load_sys_branch_master.Tables(0).Rows.Count > 0 Then
                    cmb_branch_master.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Fills cmb_inventory with the branch's inventories and selects the first. Both language
    ''' branches show inventory_master_name.
    ''' </summary>
    Public Sub load_branch_inventory(ByVal branch_master_id As Integer)
        Try

            Dim dst_inventory As New DataSet
            Dim qr = "select * from dbo.inventory_master where branch_master_id=@branch_master_id ;"

            Dim cmd As New SqlClient.SqlCommand(qr, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dst_inventory, "inventory")

            cmb_inventory.DataSource = dst_inventory.Tables("inventory")

            If Selected_Language = "arabic" Then
                cmb_inventory.DisplayMember = "inventory_master_name"
            Else
                cmb_inventory.DisplayMember = "inventory_master_name"

            End If
            cmb_inventory.ValueMember = "inventory_master_id"


            If dst_inventory.Tables.Count > 0 Then
                If dst_inventory.Tables(0).Rows.Count > 0 Then
                    cmb_inventory.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Binds cmb_price_list to the first table of dst_price_list, which this method does not fill.
    ''' English names are shown whatever Selected_Language is.
    ''' </summary>
    Public Sub load_price_list()
        Try
            cmb_price_list.DataSource = dst_price_list.Tables(0)
            cmb_price_list.DisplayMember = "price_list_master_en_name"


            cmb_price_list.ValueMember = "price_list_master_id"

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' A double-click on short_cut_key captures a key through frm_get_keys, the only way to change
    ''' that read-only column. On any other column it edits the row's style through a property grid.
    ''' Header double-clicks (row -1) are ignored.
    ''' </summary>
    Private Sub dg_functions_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg_functions.CellDoubleClick
        If e.RowIndex <> -1 Then
            If e.ColumnIndex = dg_functions.Columns("short_cut_key").Index Then
                Dim frm As New frm_get_keys
                ' Label2's text becomes the shortcut exactly as shown. The save writes it as
                ' short_cut_key for checked rows.
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    dg_functions.Rows(e.RowIndex).Cells("short_cut_key").Value = frm.Label2.Text
                End If

            Else

                Dim r As DataGridViewRow = dg_functions.Rows(e.RowIndex)
                Dim f As New frm_pos_function_properties
                Dim c As New cls_pos_function
                With c
                    ' Colours are stored as signed ARGB integers: White.ToArgb is -1 and Black's
                    ' is -16777216, so FromArgb rebuilds the same colour.
                    .BackColor = Color.FromArgb(IsNull(r.Cells("backcolor").Value, Color.White.ToArgb))
                    .FontColor = Color.FromArgb(IsNull(r.Cells("forecolor").Value, Color.Black.ToArgb))
                    .FontName = IsNull(r.Cells("font_name").Value, "Tahoma")
                    .FontSize = IsNull(r.Cells("font_size").Value, 10)
                    .FontStyle = IsNull(r.Cells("font_style").Value, 1)
                    ' Load_Pic is called only for a non-null img, since its parameter is a Byte
                    ' array.
                    If IsDBNull(r.Cells("img").Value) = False Then
                        .Image = Load_Pic(r.Cells("img").Value)
                    End If

                End With

                f.PropertyGrid1.SelectedObject = c

                ' Values are copied back to the row for any result other than None, not only OK.
                If f.ShowDialog <> Windows.Forms.DialogResult.None Then
                    c = f.PropertyGrid1.SelectedObject

                    r.Cells("backcolor").Value = c.BackColor.ToArgb
                    r.Cells("forecolor").Value = c.FontColor.ToArgb
                    r.Cells("font_name").Value = c.FontName
                    r.Cells("font_size").Value = c.FontSize

                    r.Cells("font_style").Value = c.FontStyle
                    If IsNothing(c.Image) Then
                        r.Cells("img").Value = Nothing
                    Else
                        ' The picture is re-encoded as PNG. GetBuffer hands over the stream's
                        ' whole internal array, which can be longer than the PNG bytes written.
                        Dim bp As New Bitmap(c.Image)
                        Dim ms As New System.IO.MemoryStream
                        bp.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
                        r.Cells("img").Value = ms.GetBuffer
                    End If

                End If

            End If
        End If
    End Sub
    ''' <summary>
    ''' Turns stored image bytes into a Bitmap. An empty array gives Nothing, and a decode failure
    ''' shows a message and also gives Nothing.
    ''' </summary>
    Public Function Load_Pic(b As Byte()) As Image
        Try
            If Not IsDBNull(b) Then
                If b.Length > 0 Then
                    Dim s As Stream = New MemoryStream(b, True)
                    s.Write(b, 0, b.Length)
                    ' The outer Bitmap copies the decoded image, so the result no longer depends
                    ' on the MemoryStream, which GDI+ needs kept alive for a Bitmap made straight
                    ' from a stream.
                    Return New Bitmap(New Bitmap(s))
                Else

                    Return Nothing
                End If

            Else
                Return Nothing
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
        Return Nothing
    End Function
    ''' <summary>
    ''' Set True only at the end of the Load handler. The POS-row click and the function grid's
    ''' toggle click and toggle painting all wait for it.
    ''' </summary>
    Dim _Loaded As Boolean
    ''' <summary>
    ''' Binds DataGridView1 to the branch's POS rows for company_master_id, a value from outside
    ''' this method rather than cmb_company_master's selection. Each call builds a new DataSet, so
    ''' the grid's rows and selection start over.
    ''' </summary>
    Public Sub load_sys_pos_master(ByVal branch_master_id As Integer)
        Try
            Dim dst As New DataSet
            Dim qr = "select * from sys_pos_master where branch_master_id=@branch_master_id and company_master_id=@company_master_id"

            Dim cmd As New SqlClient.SqlCommand(qr, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.Parameters.Add("@company_master_id", company_master_id)
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dst, "sys_pos_master")

            DataGridView1.DataSource = dst
            DataGridView1.DataMember = "sys_pos_master"

            For Each c As DataGridViewColumn In DataGridView1.Columns
                c.Visible = False
            Next
            ' Only id, name and device are shown. The other columns stay bound so CellClick can
            ' read them. Mono shares the width out again as a column's size mode is set, not as columns hide.
            DataGridView1.Columns("sys_pos_id").Visible = True
            DataGridView1.Columns("sys_pos_id").HeaderText = "POS ID"
            DataGridView1.Columns("sys_pos_name").Visible = True
            DataGridView1.Columns("sys_pos_name").HeaderText = "POS Name"
            DataGridView1.Columns("call_centre_device_id").Visible = True
            DataGridView1.Columns("call_centre_device_id").HeaderText = "CC ID"
            DataGridView1.Columns("sys_pos_name").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Sub
    Property Loaded() As Boolean
        Get
            Return _Loaded
        End Get
        Set(ByVal vl As Boolean)
            _Loaded = vl
        End Set
    End Property
    ''' <summary>
    ''' Order matters. load_sys_company_master's first company cascades to branches, POS rows and
    ''' inventories before the other combos are bound. Selecting branch_master_id at the end reloads
    ''' the POS list whenever it differs from the branch already shown.
    ''' </summary>
    Private Sub frm_sys_pos_master_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Skipped in the designer, so the loaders do not query the database there.
        If Me.DesignMode Then
            Exit Sub
        End If
        load_sys_company_master()

        load_call_enter_devices()
        load_pos_job_order_mode()

        load_price_list()
        Loaded = True
        cmb_branch_master.SelectedValue = branch_master_id
    End Sub

    Private Sub DataGridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.DoubleClick

    End Sub
    ''' <summary>
    ''' Resets only the id and name. An id of "0" is what btn_update_record_Click refuses, so a
    ''' cleared form cannot be saved as a new POS, and other controls keep the last POS's values.
    ''' </summary>
    Public Sub Clear_form()
        txt_pos_id.Text = 0
        txt_pos_name.Text = "New Pos"

    End Sub
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_clear_record.Click
        Clear_form()
    End Sub
    ''' <summary>
    ''' Saves in three steps: the POS row and its functions, then the tagged parameters, then a
    ''' reload of DataGridView1. When the saved POS is pos_id, the values read through frmsplash and
    ''' the parameter getters are read again.
    ''' </summary>
    Private Sub btn_update_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_update_record.Click
        If txt_pos_id.Text = "0" Then
            MsgBox("sorry,can not add new pos ,please call System Administrator!", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Exit Sub
        End If
        If IsNothing(cmb_order_mode.SelectedValue) Then
            MsgBox("please ,choose default order mode!", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Exit Sub
        End If
        ' A non-numeric id makes this conversion throw, and no handler here catches it.
        Dim cur_posid As Integer = txt_pos_id.Text

        ' update_sys_pos_master handles its own errors, so this step runs only when the
        ' master row and function list were saved.
        If Not update_sys_pos_master() Then
            Exit Sub
        End If
        ' Runs after the commit, on its own connection and outside postrans. It reports its own
        ' errors and returns nothing, so the reload and the "System Updated" message follow either
        ' way.
        Update_POS_Parameteres()
        load_sys_pos_master(cmb_branch_master.SelectedValue)
        If cur_posid = pos_id Then
            frmsplash.get_sys_pos_parameter_value(pos_id)
            printtokitchen = IsNull(get_sys_pos_parameter(BranchParameters.Print_To_Kitchen_After_Done_Process, False)(0)("value"), 0)
            cashierprintername = IsNull(get_sys_pos_parameter(BranchParameters.Cashier_Printer_Name, False)(0)("value"), "")
            code.Default_price_list = IsNull(get_pos_parameter("default_price_list"), 1)
            code.Default_Inventory_master_id = IsNull(get_pos_parameter("inventory_master_id"), 1)
            frmsplash.Set_Receipt_Settings()
        End If
        MsgBox("System Updated", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
    End Sub

    ''' <summary>
    ''' Writes the POS row, replaces its pos_functions rows and updates the shared
    ''' pos_function_master rows, all in postrans. It returns True after a commit and False after
    ''' any error, which it has already shown. Connect must be open for BeginTransaction.
    ''' </summary>
    Public Function update_sys_pos_master() As Boolean

        Dim cmd As SqlCommand = Connect.CreateCommand
        cmd.CommandType = CommandType.StoredProcedure
        postrans = Connect.BeginTransaction
        cmd.Connection = Connect
        ' SqlClient requires every command on a connection with a pending local transaction to
        ' carry that transaction; this one command object is reused for each statement.
        cmd.Transaction = postrans
        cmd.CommandType = CommandType.Text

        Dim qr As String

        Try

            ' qr starts as Nothing, which & treats as an empty string.
            qr = qr & "declare @check int  ;"
            ' @check counts rows with this id in the chosen company and branch, and only then is
            ' the row updated. An id not in that company and branch updates nothing and raises no
            ' error, and the function list below is still rewritten.
            qr = qr & "set @check = (select count(sys_pos_id) from sys_pos_master where sys_pos_id=@sys_pos_id and company_master_id=@company_master_id and branch_master_id=@branch_master_id); ;"


            ' branch_master_id is set to the same value it was matched on, so this update never
            ' moves a POS to another branch.
            qr = qr & "if @check > 0   begin   update sys_pos_master set printer_design_id=@printer_design_id,sys_pos_name=@sys_pos_name,branch_master_id=@branch_master_id,call_centre_device_id=@call_centre_device_id,function_column_count=@function_column_count ,function_row_count=@function_row_count ,inventory_master_id=@inventory_master_id,default_price_list=@default_price_list  ,logout_each_hold = @logout_each_hold ,Auto_Logout_Screen_POS_Timer=@Auto_Logout_Screen_POS_Timer,is_caller_id=@is_caller_id,printer_settings=@printer_settings,keyboard_mode=@keyboard_mode,sticker_printer=@sticker_printer  ,auto_print_sticker =@auto_print_sticker where sys_pos_id=@sys_pos_id and company_master_id=@company_master_id and branch_master_id=@branch_master_id   end  ;"
            cmd.Parameters.Clear()
            cmd.CommandText = qr
            cmd.CommandType = CommandType.Text

            cmd.Parameters.Add("@sys_pos_id", txt_pos_id.Text)
            cmd.Parameters.Add("@sys_pos_name", txt_pos_name.Text)
            cmd.Parameters.Add("@branch_master_id", IsNull(cmb_branch_master.SelectedValue, branch_master_id))
            cmd.Parameters.Add("@company_master_id", cmb_company_master.SelectedValue)
            cmd.Parameters.Add("@call_centre_device_id", cmb_call_center.SelectedValue)
            ' The combo's index, not a value, is stored as printer_design_id.
            ' DataGridView1_CellClick restores it with SelectedIndex, so the combo's item order
            ' must stay fixed.
            cmd.Parameters.Add("@printer_design_id", cmb_system_language.SelectedIndex)
            cmd.Parameters.Add("@function_column_count", nm_columns.Value)
            cmd.Parameters.Add("@function_row_count", nm_rows.Value)
            cmd.Parameters.Add("@inventory_master_id", IsNull(cmb_inventory.SelectedValue, code.Default_Inventory_master_id))
            cmd.Parameters.Add("@default_price_list", IsNull(cmb_price_list.SelectedValue, 1))
            cmd.Parameters.Add("@logout_each_hold", chk_logout_each_hold.Checked)
            cmd.Parameters.Add("@Auto_Logout_Screen_POS_Timer", nm_splash.Value)
            cmd.Parameters.Add("@is_caller_id", chk_caller_id.Checked)
            ' printer_settings is the button's caption. It holds the receipt settings serialized
            ' as XML by Button23_Click, or "?" when none were set.
            cmd.Parameters.Add("@printer_settings", btn_printer_settings.Text)
            cmd.Parameters.Add("@keyboard_mode", chk_keyboard_mode.Checked)
            cmd.Parameters.Add("@sticker_printer", txt_sticker_printer.Text)
            cmd.Parameters.Add("@auto_print_sticker", chk_auto_print_sticker.Checked)
            cmd.ExecuteNonQuery()

            cmd.Parameters.Clear()
            ' The POS's function list is deleted and rebuilt from the checked rows, so an
            ' unchecked row ends up unassigned. A failure later in the loop is undone with the
            ' rest of the transaction.
            qr = "delete pos_functions where pos_id=@pos_id;"
            cmd.CommandText = qr
            cmd.Parameters.Add("@pos_id", txt_pos_id.Text)
            cmd.CommandType = CommandType.Text
            cmd.ExecuteNonQuery()

            ' pos_function_master is shared by all POS rows, so edits to name, colours, font,
            ' shortcut, picture and sort apply everywhere. They are written only for rows checked
            ' on this POS, so edits to unchecked rows are dropped.
            For Each r As DataGridViewRow In dg_functions.Rows
                qr = ""
                If r.Cells("Visible").Value = True Then
                    qr = qr & "insert into pos_functions (pos_id, function_id) values (@pos_id, @function_id);"

                    qr = qr & "update pos_function_master set short_cut_key=@short_cut_key where function_id=@function_id;"
                    qr = qr & "update pos_function_master set backcolor=@backcolor,forecolor=@forecolor,font_name=@font_name,font_size=@font_size where function_id=@function_id;"

                    qr = qr & "update pos_function_master set function_ar_name=@function_ar_name,function_en_name=@function_en_name where function_id=@function_id;"

                    ' The statement text and the @img parameter are chosen by the same IsDBNull
                    ' test below, so the SQL and its parameters agree.
                    If IsDBNull(r.Cells("img").Value) = False Then


                        qr = qr & "update pos_function_master set img=@img where function_id=@function_id;"
                    Else
                        qr = qr & "update pos_function_master set img = NULL where function_id=@function_id;"
                    End If
                    qr = qr & "update pos_function_master set sort=@sort where function_id=@function_id;"
                    cmd.Parameters.Clear()
                    cmd.CommandText = qr
                    cmd.CommandType = CommandType.Text

                    cmd.Parameters.Add("@pos_id", txt_pos_id.Text)
                    cmd.Parameters.Add("@function_id", r.Cells("function_id").Value)
                    cmd.Parameters.Add("@short_cut_key", IsNull(r.Cells("short_cut_key").Value, ""))
                    cmd.Parameters.Add("@backcolor", IsNull(r.Cells("backcolor").Value, ""))
                    cmd.Parameters.Add("@forecolor", IsNull(r.Cells("forecolor").Value, ""))
                    cmd.Parameters.Add("@font_name", IsNull(r.Cells("font_name").Value, ""))
                    cmd.Parameters.Add("@font_size", IsNull(r.Cells("font_size").Value, ""))
                    cmd.Parameters.Add("@function_ar_name", IsNull(r.Cells("function_ar_name").Value, ""))
                    cmd.Parameters.Add("@function_en_name", IsNull(r.Cells("function_en_name").Value, ""))
                    cmd.Parameters.Add("@sort", IsNull(r.Cells("sort").Value, 1))

                    If IsDBNull(r.Cells("img").Value) = False Then
                        cmd.Parameters.Add("@img", r.Cells("img").Value)
                    End If
                    cmd.ExecuteNonQuery()

                End If

            Next
            postrans.Commit()
            postrans.Dispose()
            Return True
        Catch ex As Exception


            ' SqlTransaction.Dispose rolls back a transaction that was not committed, so this
            ' Dispose undoes every statement of the save before the error is shown.
            Try
                postrans.Dispose()
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Catch ex2 As SqlException

                If postrans.Connection IsNot Nothing Then
                    Console.WriteLine("An exception of type " + ex2.GetType.ToString() + " " +
                    "was encountered while attempting to roll back the transaction.")
                End If
            End Try

            Console.WriteLine("An exception of type " + ex.GetType.ToString() +
            "was encountered while inserting the data.")
            Console.WriteLine("Neither record was written to database.")
        Finally
            postrans.Dispose()
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Handles txt_pos_id's Validating. An empty name takes the id, e.g. id "12" with no name gives
    ''' the name "12".
    ''' </summary>
    Private Sub txt_country_name_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_pos_id.Validating
        If txt_pos_name.Text = "" Then
            txt_pos_name.Text = txt_pos_id.Text
        End If
    End Sub
    ''' <summary>
    ''' Fills cmb_company_master from the load_sys_company_master stored procedure and selects the
    ''' first company, which starts the branch, POS and inventory cascade. With no companies,
    ''' SelectedIndex 0 throws and the catch shows it. It always returns Nothing.
    ''' </summary>
    Function load_sys_company_master()
        Try

            Dim qr As String = "load_sys_company_master"

            Dim cmd As New SqlClient.SqlCommand(qr, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            Dim dst As New DataSet()
            da.Fill(dst, "load_sys_company_master")

            cmb_company_master.DataSource = dst.Tables("load_sys_company_master")
            If Selected_Language = "arabic" Then
                cmb_company_master.DisplayMember = "company_master_ar_name"
            Else
                cmb_company_master.DisplayMember = "company_master_en_name"
            End If
            cmb_company_master.ValueMember = "company_master_id"
            cmb_company_master.SelectedIndex = 0

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
        Return Nothing
    End Function
    ''' <summary>
    ''' Reloads the POS list and the inventory combo for the selected branch. The same IsNumeric
    ''' guard as the company combo skips the row object seen before ValueMember is set.
    ''' </summary>
    Private Sub cmb_branch_master_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_branch_master.SelectedValueChanged, cmb_branch_master.ValueMemberChanged
        If IsNumeric(cmb_branch_master.SelectedValue) Then
            load_sys_pos_master(cmb_branch_master.SelectedValue)

            load_branch_inventory(cmb_branch_master.SelectedValue)
        End If
    End Sub

    ''' <summary>
    ''' Updates one stored parameter value from a row carrying branch, parameter and value, for the
    ''' POS in txt_pos_id; a missing row is not inserted. ExecuteNonQuery needs the connection from
    ''' conn.Get_Connection to be open.
    ''' </summary>
    Public Sub update_sys_pos_parameter_value(ByVal dr As DataRow)
        Try

            Dim con1 = conn.Get_Connection()
            Dim qr As String

            qr = "update sys_pos_parameter_value set  value =@value where  branch_master_id=@branch_master_id and sys_pos_id=@sys_pos_id and sys_parameter_id=@sys_parameter_id"
            Dim cmd As New SqlClient.SqlCommand(qr, con1)
            cmd.CommandType = CommandType.Text


            cmd.Parameters.Add("@company_master_id", dr("company_master_id"))
            cmd.Parameters.Add("@branch_master_id", dr("branch_master_id"))


            cmd.Parameters.Add("@sys_pos_id", CInt(txt_pos_id.Text))
            cmd.Parameters.Add("@sys_parameter_id", dr("sys_parameter_id"))
            cmd.Parameters.Add("@value", dr("value"))

            cmd.ExecuteNonQuery()
            If Not IsNothing(con1) Then
                If con1.State = ConnectionState.Open Then
                    ' ClearAllPools empties every SqlClient pool in the process, not just this
                    ' connection's.
                    SqlClient.SqlConnection.ClearAllPools()
                    con1.Close()
                End If
                con1.Dispose()
            End If
            cmd.Dispose()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    ''' <summary>
    ''' Sets a control from a stored value by its exact runtime type name; a type not listed,
    ''' including subclasses of these, is left unchanged. Values arrive as text: "5" selects combo
    ''' value 5, "True" or "1" checks a box, and the 0 given for a missing parameter selects value
    ''' 0, unchecks, or shows "0".
    ''' </summary>
    Public Sub SetValue(c As Control, vl As Object)
        Dim tp As String

        tp = c.GetType.ToString
        Select Case tp
            Case "System.Windows.Forms.ComboBox"

                ' The stored value is text and the combo's values are integer ids; Mono matches by Equals.
                CType(c, ComboBox).SelectedValue = CInt(vl)

            ' The TextBox cast requires STextBox to derive from TextBox.
            Case "MelriLio.STextBox"
                CType(c, TextBox).Text = CStr(vl)

            Case "System.Windows.Forms.CheckBox"

                CType(c, CheckBox).Checked = CBool(vl)
            Case "System.Windows.Forms.TextBox"
                CType(c, TextBox).Text = CStr(vl)
        End Select
    End Sub
    ''' <summary>
    ''' Looks up the parameter whose id is the control's Tag, e.g. Tag "14" gives the filter
    ''' "sys_parameter_id=14", and uses the first match; with none, the control gets 0.
    ''' dst_sys_pos_parameter must already be filled by load_sys_pos_parameter_value.
    ''' </summary>
    Public Sub SetControl_Value(c As Control)
        If IsNumeric(c.Tag) Then
            Dim rr As DataRow() = dst_sys_pos_parameter.Tables(0).Select("sys_parameter_id=" & c.Tag)
            If rr.Length > 0 Then

                SetValue(c, rr(0)("value"))

            Else

                SetValue(c, 0)
            End If

        End If
    End Sub
    Dim dst_sys_pos_parameter As DataSet

    ''' <summary>
    ''' Loads this POS's stored parameters, then sets each direct child of grb_parameter whose Tag
    ''' is numeric. Controls nested in inner containers are not visited.
    ''' </summary>
    Public Sub load_sys_pos_parameter_value(ByVal company_master_id As Integer, ByVal branch_master_id As Integer, ByVal sys_pos_id As Integer)
        Try
            dst_sys_pos_parameter = New DataSet

            Dim qr As String = "SELECT     sys_parameter_master.parameter_en_name, sys_pos_parameter_value.value, sys_pos_parameter_value.sys_pos_id, " & _
                 " sys_pos_master.branch_master_id," & _
                 "                        sys_pos_master.company_master_id,sys_pos_parameter_value.sys_parameter_id " & _
                 "FROM         sys_pos_parameter_value INNER JOIN " & _
                 "      sys_parameter_master ON sys_pos_parameter_value.sys_parameter_id = sys_parameter_master.sys_parameter_id INNER JOIN " & _
                 "                      sys_pos_master ON sys_pos_parameter_value.sys_pos_id = sys_pos_master.sys_pos_id " & _
                 "WHERE     (sys_pos_parameter_value.sys_pos_id = @sys_pos_id) and (sys_pos_parameter_value.branch_master_id=@branch_master_id) and (sys_pos_master.company_master_id=@company_master_id)   "

            Dim cmd As New SqlClient.SqlCommand(qr, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.Parameters.Add("@sys_pos_id", sys_pos_id)
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dst_sys_pos_parameter, "load_sys_pos_parameter_value")
            For Each c As Control In grb_parameter.Controls
                If IsNumeric(c.Tag) Then
                    SetControl_Value(c)
                End If
            Next
            ' An empty device selection falls back to the combo's first row.
            ' DataGridView1_CellClick then sets the device from the POS row after this method
            ' runs.
            If IsNothing(cmb_call_center.SelectedValue) Then
                cmb_call_center.SelectedIndex = 0
            End If
            ' A value of "0", which is also what a missing parameter gives, is shown as an empty
            ' box.
            If txt_pole_display.Text = "0" Then
                txt_pole_display.Text = ""
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Reads a control's value by exact type name, the reverse of SetValue. A check box gives a
    ''' Boolean, and unlisted types give an empty string.
    ''' </summary>
    Public Function Get_Control_Value(ByVal c As Control) As Object

        Dim tp As String

        tp = c.GetType.ToString
        Select Case tp
            Case "System.Windows.Forms.ComboBox"
                Return CType(c, ComboBox).SelectedValue

            Case "MelriLio.STextBox"
                Return CType(c, TextBox).Text
            Case "System.Windows.Forms.CheckBox"
                Return CType(c, CheckBox).Checked
            Case "System.Windows.Forms.TextBox"

                Return CType(c, TextBox).Text

            Case Else
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' For each direct child of grb_parameter with a numeric Tag, deletes and reinserts its row
    ''' keyed by branch, POS and parameter id, leaving one row per Tag. There is no transaction: an
    ''' error stops the loop with earlier parameters already written, and the catch shows it.
    ''' </summary>
    Public Sub Update_POS_Parameteres()
        Dim con As SqlClient.SqlConnection = Nothing
        Dim cmd As SqlClient.SqlCommand = Nothing
        Try
            Dim qr As String

            con = conn.Get_Connection()
            ' Finally disposes whichever command is current; each pass of the loop disposes the
            ' previous command and makes a new one.
            cmd = New SqlClient.SqlCommand(qr, con)

            For Each c As Control In grb_parameter.Controls
                If IsNumeric(c.Tag) Then


                    qr = "delete sys_pos_parameter_value where branch_master_id=@branch_master_id and sys_pos_id=@sys_pos_id and sys_parameter_id=@sys_parameter_id;"
                    qr = qr & "insert into  sys_pos_parameter_value ( branch_master_id, company_master_id, sys_pos_id, sys_parameter_id, value) values (@branch_master_id, @company_master_id, @sys_pos_id, @sys_parameter_id, @value) ;  "

                    cmd.Dispose()
                    cmd = New SqlClient.SqlCommand(qr, con)
                    cmd.Parameters.Clear()
                    cmd.CommandType = CommandType.Text

                    cmd.Parameters.Add("@company_master_id", cmb_company_master.SelectedValue)
                    cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
                    cmd.Parameters.Add("@sys_pos_id", txt_pos_id.Text)
                    cmd.Parameters.Add("@sys_parameter_id", c.Tag)
                    ' vv is a String, so a Boolean Checked is stored as "True" or "False", which
                    ' CBool in SetValue reads back.
                    Dim vv As String
                    vv = Get_Control_Value(c)
                    cmd.Parameters.Add("@value", vv)

                    cmd.ExecuteNonQuery()
                End If

            Next
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        Finally
            If Not IsNothing(con) Then
                If con.State = ConnectionState.Open Then
                    SqlClient.SqlConnection.ClearAllPools()
                    con.Close()
                End If
                con.Dispose()
            End If
            If Not IsNothing(cmd) Then
                cmd.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Opens the separate parameter dialog for this POS. When it closes with OK and this POS is
    ''' pos_id, the running parameter values are reloaded through frmsplash.
    ''' </summary>
    Private Sub btn_edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_edit.Click
        Try
            Dim f As New frm_sys_pos_parameters
            f.txt_pos_id.Text = txt_pos_id.Text
            f.txt_pos_name.Text = txt_pos_name.Text
            ' The dialog's grid is filled by its loader, which nothing else calls.
            f.load_sys_pos_parameter_value(cmb_company_master.SelectedValue, cmb_branch_master.SelectedValue)
            If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                If pos_id = CDbl(txt_pos_id.Text) Then
                    frmsplash.get_sys_pos_parameter_value(pos_id)

                End If
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    ''' <summary>
    ''' On OK, puts the item chosen in frm_printer_list into the cashier printer box.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim f As New frm_printer_list
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            txt_cashier_printer.Text = f.ListBox1.SelectedItem
            If IsNothing(txt_cashier_printer.Text) Then

                txt_cashier_printer.Text = f.ListBox1.SelectedItem
            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies one style picked in the property dialog to every function row, picture included, so
    ''' an empty picture clears every row's img. The change is saved only for checked rows.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Dim f As New frm_pos_function_properties
        Dim c As New cls_pos_function
        With c
            .BackColor = Color.White
            .FontColor = Color.Black
            .FontName = "Tahoma"
            .FontSize = 10
            .FontStyle = Nothing
        End With
        f.PropertyGrid1.SelectedObject = c
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            c = f.PropertyGrid1.SelectedObject

            For Each r As DataGridViewRow In dg_functions.Rows
                r.Cells("backcolor").Value = c.BackColor.ToArgb

                r.Cells("forecolor").Value = c.FontColor.ToArgb
                r.Cells("font_name").Value = c.FontName
                r.Cells("font_size").Value = c.FontSize

                r.Cells("font_style").Value = c.FontStyle
                If IsNothing(c.Image) Then
                    r.Cells("img").Value = Nothing
                Else
                    Dim bp As New Bitmap(c.Image)
                    Dim ms As New System.IO.MemoryStream
                    bp.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
                    r.Cells("img").Value = ms.GetBuffer
                End If
            Next
            ' EndEdit commits a cell still in edit mode, so the save reads the new values.
            dg_functions.EndEdit()

        End If
    End Sub

    ''' <summary>
    ''' Checks or unchecks Visible on every function row to match the box; nothing is stored until
    ''' the save.
    ''' </summary>
    Private Sub chk_all_function_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_all_function.CheckedChanged
        For Each r As DataGridViewRow In dg_functions.Rows
            r.Cells("Visible").Value = chk_all_function.Checked
        Next

    End Sub

    Private Sub btn_find_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_find_record.Click
        Me.Close()
    End Sub

    Private Sub cmb_branch_master_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_branch_master.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Edits the receipt settings kept as XML in btn_printer_settings.Text, where "?" means none.
    ''' Text that does not deserialize starts from a new cls_receipt_settings, only OK writes the
    ''' serialized result back, and errors are swallowed without a message.
    ''' </summary>
    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_printer_settings.Click
        Try
            Dim wf As New frm_vat_settings
            wf.Text = "Receipt Settings"

            Dim xmlset As System.Xml.Serialization.XmlSerializer
            Dim rs As cls_receipt_settings

            If btn_printer_settings.Text <> "?" Then


                xmlset = New System.Xml.Serialization.XmlSerializer(GetType(cls_receipt_settings))
                Dim strReader As New System.IO.StringReader(btn_printer_settings.Text)
                Try
                    rs = DirectCast(xmlset.Deserialize(strReader), cls_receipt_settings)
                Catch
                    rs = New cls_receipt_settings
                End Try
                strReader.Close()
                strReader.Dispose()
                If IsNothing(rs) Then
                    rs = New cls_receipt_settings
                End If
                wf.PropertyGrid1.SelectedObject = rs
            Else
                rs = New cls_receipt_settings
                wf.PropertyGrid1.SelectedObject = rs
            End If
            If wf.ShowDialog = Windows.Forms.DialogResult.OK Then
                rs = wf.PropertyGrid1.SelectedObject
                xmlset = New System.Xml.Serialization.XmlSerializer(GetType(cls_receipt_settings))
                Dim sw As New System.IO.StringWriter
                xmlset.Serialize(sw, rs)
                ' The caption stores this XML until update_sys_pos_master saves it as
                ' printer_settings. DataGridView1_CellClick reloads it from the POS row.
                btn_printer_settings.Text = sw.ToString
                sw.Close()

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged

    End Sub

    ''' <summary>
    ''' Copies the current POS row into the edit controls. Under On Error Resume Next, a failing
    ''' line is skipped and the rest still run, so a bad value leaves just that control as it was,
    ''' e.g. a column count outside nm_columns' range.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        On Error Resume Next
        If Loaded Then

            If Not IsNothing(DataGridView1.CurrentRow) Then

                Dim r As DataGridViewRow = DataGridView1.CurrentRow

                txt_pos_id.Text = IsNull(r.Cells("sys_pos_id").Value, "")
                txt_pos_name.Text = IsNull(r.Cells("sys_pos_name").Value, "")
                chk_caller_id.Checked = IsNull(r.Cells("is_caller_id").Value, "")


                ' Functions are reloaded before Set_Functions marks them. Parameters load before
                ' the device is set, so the row's call_centre_device_id overrides the fallback
                ' chosen there.
                Load_function_Master()
                Set_Functions(txt_pos_id.Text)
                load_sys_pos_parameter_value(cmb_company_master.SelectedValue, cmb_branch_master.SelectedValue, txt_pos_id.Text)
                chk_logout_each_hold.Checked = IsNull(r.Cells("logout_each_hold").Value, 0)
                cmb_call_center.SelectedValue = IsNull(r.Cells("call_centre_device_id").Value, 0)
                cmb_system_language.SelectedIndex = IsNull(r.Cells("printer_design_id").Value, 0)

                nm_columns.Value = IsNull(r.Cells("function_column_count").Value, 8)
                nm_rows.Value = IsNull(r.Cells("function_row_count").Value, 1)
                cmb_inventory.SelectedValue = IsNull(r.Cells("inventory_master_id").Value, cmb_inventory.Items(0))

                cmb_price_list.SelectedValue = IsNull(r.Cells("default_price_list").Value, 1)
                nm_splash.Value = IsNull(r.Cells("Auto_Logout_Screen_POS_Timer").Value, 0)
                chk_keyboard_mode.Checked = IsNull(r.Cells("keyboard_mode").Value, 1)
                btn_printer_settings.Text = IsNull(r.Cells("printer_settings").Value, "?")
                txt_sticker_printer.Text = IsNull(r.Cells("sticker_printer").Value, "")

                chk_auto_print_sticker.Checked = IsNull(r.Cells("auto_print_sticker").Value, 0)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Paints each Visible cell as an on/off toggle picture over the cell's background and a
    ''' grid-coloured border. Handled stops the grid from also drawing its check box, and a cell
    ''' with no value gets only the background and border.
    ''' </summary>
    Private Sub DataGridView2_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles dg_functions.CellPainting
        If Loaded AndAlso e.RowIndex <> -1 Then

            If e.ColumnIndex = dg_functions.Columns("Visible").Index Then
                Dim rect As New Rectangle(e.CellBounds.X + 1, e.CellBounds.Y + 1, e.CellBounds.Width - 4, e.CellBounds.Height - 4)
                Dim backcolor As New SolidBrush(e.CellStyle.BackColor)
                Dim forecolor As New SolidBrush(dg_functions.GridColor)
                Dim gpen As New Pen(forecolor)


                Try


                    e.Graphics.FillRectangle(backcolor, e.CellBounds)
                    e.Graphics.DrawRectangle(gpen, e.CellBounds)
                    If Not e.Value Is Nothing Then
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
                    gpen.Dispose()
                    forecolor.Dispose()
                    backcolor.Dispose()
                End Try
            End If
        End If
    End Sub

    Private Sub dg_functions_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dg_functions.CellFormatting
        ' A NULL img is shown as no picture (Mono's missing-picture mark). Mono's picture cell handed
        ' it to ImageConverter, which threw in the grid's paint and left the grid a red cross.
        If IsDBNull(e.Value) AndAlso dg_functions.Columns(e.ColumnIndex).Name = "img" Then
            e.Value = Nothing
            e.FormattingApplied = True
        End If
    End Sub

    ''' <summary>
    ''' A click anywhere in a Visible cell flips its value, and EndEdit with RefreshEdit pushes it
    ''' into the row and redraws. Clicks before Loaded or on headers are ignored.
    ''' </summary>
    Private Sub DataGridView2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg_functions.CellClick
        If Loaded AndAlso e.RowIndex <> -1 Then
            If e.ColumnIndex = dg_functions.Columns("Visible").Index Then
                If dg_functions.Rows(e.RowIndex).Cells("Visible").Value = True Then
                    dg_functions.Rows(e.RowIndex).Cells("Visible").Value = False
                Else
                    dg_functions.Rows(e.RowIndex).Cells("Visible").Value = True
                End If
                dg_functions.EndEdit()
                dg_functions.RefreshEdit()
            End If
        End If
    End Sub

    Private Sub frm_sys_pos_master_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
    End Sub

    ''' <summary>
    ''' Puts the printer chosen in frm_printer_list into the sticker printer box; the save writes it
    ''' as sticker_printer.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim f As New frm_printer_list
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            txt_sticker_printer.Text = f.ListBox1.SelectedItem
        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub dg_functions_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg_functions.CellContentClick
        ' A click on Visible's box: after DataGridView2_CellClick has toggled the cell, Mono's check
        ' box toggles its own edit value back and commits it when the user moves on. That edit is dropped.
        If e.ColumnIndex = dg_functions.Columns("Visible").Index Then dg_functions.CancelEdit()
    End Sub
End Class
